' Deletes a promotion and prints or designs its report. It works against whichever of three
' database providers myDatabasetype selects. The form-level fields myConn, myCmd, myTr, mySqldr
' and myAdapter are rebuilt on each call and shared by the steps inside it. Deletion removes the
' Promotionhead row, the Proreduce rows and whatever DeleteitemFHD handles, all under one
' transaction that is committed only after all three steps succeed. Leaving the code box or
' picking from the seek dialog loads a promotion through ShowPromotioncode.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class Frm_promotionreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guards first: delete permission, then a non-blank code, then a Yes/No confirmation. Any of
    ''' these can end the method before a connection is made.
    ''' </summary>
    Private Sub DeleteData()
        Dim mStr As String
        Dim mParam As String

        If mCandelete = "N" Then Exit Sub
        If Trim(TxtPromotioncode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Index 0 is OleDb, 1 is SQL Server and 2 is MySQL; any other value leaves myConn and
        ' myCmd as they were.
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

        mStr = ""
        ' OleDb binds parameters by position through "?", so the name given to AddWithValue is
        ' ignored there. SqlClient and MySQL bind by name, so "@Promotioncode" must match the text
        ' in the SQL.
        mParam = If(myDatabasetype = 0, "?", "@Promotioncode")
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The transaction is set on every command below because SqlClient rejects commands on
            ' a connection with a pending transaction unless they carry it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mStr = "Select * From  Promotionhead Where Promotioncode=" & mParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' The existence check runs inside the transaction. The reader must be closed before
            ' the delete commands run on the same connection.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' The head row is deleted before the Proreduce rows; both deletes run in one
            ' transaction, so neither is kept unless the commit is reached.
            mStr = "Delete From Promotionhead "
            mStr = mStr & "Where Promotioncode=" & mParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mStr = "Delete From Proreduce "
            mStr = mStr & "Where Promotioncode=" & mParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' DeleteitemFHD runs before Commit, so an exception it raises reaches the Catch and
            ' both deletes are rolled back.
            DeleteitemFHD()
            myTr.Commit()
            myConn.Close()

            ' ClearText and the reset of mChkrundoc to "N" run only after a successful commit.
            ClearText()
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback has its own Try so that a failing rollback cannot hide the message
            ' already shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally runs on every path after the Try is entered, including the not-found exit,
            ' so the title always returns to Add mode.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")

    End Sub
    ''' <summary>
    ''' Fills one DataSet with two named tables, Promotionhead and Proreduce, for the report
    ''' template. "P" shows a preview; any other value opens the designer. Each mode has its own
    ''' permission flag.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim myDataHead As DataSet
        Dim myRpt As Stimulsoft.Report.StiReport
        Dim mReportFileName As String
        Dim mStr As String
        Dim mParam As String

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        myRpt = New Stimulsoft.Report.StiReport
        mReportFileName = myReportPath & "\Rep_promotionreduce.mrt"

        mStr = ""
        mParam = If(myDatabasetype = 0, "?", "@Promotioncode")
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The connection is opened explicitly, so Fill uses it as is and leaves it open for
            ' the second query.
            mStr = "Select * From Promotionhead Where Promotioncode =" & mParam & " "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            ' A fresh adapter and command are built for each query, so parameters never carry over
            ' from one query to the next.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)

            myDataHead = New DataSet
            myAdapter.Fill(myDataHead, "Promotionhead")

            mStr = "Select * From Proreduce Where Promotioncode =" & mParam & " "
            mStr = mStr & " Order By Promotioncode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)
            myAdapter.Fill(myDataHead, "Proreduce")

            ' The empty check applies only to preview; design mode opens the designer even when no
            ' promotion matches, so the template can still be edited.
            If mChkprintdata = "P" Then
                If myDataHead.Tables("Promotionhead").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            myRpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            ' The template is loaded and compiled as VB before Companyname and Printname are
            ' assigned, so those values are set on the compiled report.
            myRpt.Load(mReportFileName)
            myRpt.Compile()
            myRpt("Companyname") = myCompanyName
            myRpt("Printname") = myUserName

            ' RegData exposes both DataSet tables to the report under their table names.
            myRpt.RegData(myDataHead)
            If mChkprintdata = "P" Then
                myRpt.Show()
            Else

                myRpt.Design()
            End If

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtPromotioncode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPromotioncode.Leave
        ' Any non-empty text, even spaces alone, triggers a lookup when focus leaves the box.
        If TxtPromotioncode.Text.Length > 0 Then
            ShowPromotioncode(TxtPromotioncode.Text)
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myFrm As New Frm_seekpromotionreduce()
        ' "ORG" places the dialog at the stored screen position and "FHD" centres it; other values
        ' keep the dialog's own placement.
        If myModule.myFormSize = "ORG" Then myFrm.Location = New Point(myScreenX, myScreenY)
        If myModule.myFormSize = "FHD" Then myFrm.StartPosition = FormStartPosition.CenterScreen
        myFrm.ShowDialog(Me)
        myFrm.Dispose()
        ' After the modal dialog closes, myFormParameterStrA holds the chosen code. A blank value
        ' means nothing was picked, and nothing is loaded.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowPromotioncode(myFormParameterStrA)
        End If
    End Sub
End Class
