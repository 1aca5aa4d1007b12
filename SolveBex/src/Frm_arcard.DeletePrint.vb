' Deletes, prints and looks up a customer card for the code in TxtArcode, against an OleDb, SQL
' Server or MySQL backend chosen by myDatabasetype (0, 1 or 2). Delete and print follow the same
' path: build provider-specific connection objects, open myConn with myStrConn, query by Arcode,
' then write an audit entry through the matching SaveLog routine on the same connection and
' transaction. The shared fields myConn, myCmd, myTr and mySqldr are reassigned on each call, so
' every method reopens what it uses. Lookups from the text box or the search dialog end in
' ShowArcard.
Imports System
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository
Imports Stimulsoft.Report

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    Private Function ArcodeMarker() As String
        If myDatabasetype = 0 Then Return "?"
        Return "@Arcode"
    End Function

    ''' <summary>
    ''' Keeps the search grid in step with a deletion by removing the first row whose Arcode equals
    ''' TxtArcode.Text. It does nothing in "ORG" layout. Exit For stops after one match, because
    ''' DeleteRow shifts the row indexes that the loop counts on.
    ''' </summary>
    Private Sub DeleteitemFHD()
        Dim i As Integer
        If myFormSize = "ORG" Then Exit Sub
        For i = 0 To Me.GridViewSeekarcard.RowCount - 1
            If Me.GridViewSeekarcard.GetRowCellValue(i, Me.GridViewSeekarcard.Columns.Item("Arcode")) = Me.TxtArcode.Text Then
                Me.GridViewSeekarcard.DeleteRow(i)
                Exit For
            End If
        Next
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    ''' <summary>
    ''' Deletion is refused when mCandelete is "N" or the user answers No. Any other myDatabasetype
    ''' value leaves myConn and myCmd as they were.
    ''' </summary>
    Private Sub DeleteData()
        Dim StrSql As String
        Dim ThisTrans As OleDbTransaction
        Dim ThisTranss As SqlTranSaction
        Dim ThisTranssx As MySqlTransaction
        If mCandelete = "N" Then Exit Sub
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        StrSql = ""
        Try
            '------------------------------------------------------------------------------------
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Checks that the card exists before opening a transaction, so a missing code gives
            ' the not-found message rather than a delete that touches no rows.
            StrSql = "Select * From  Arcard" & " " & _
                     "Where Arcode=" & ArcodeMarker() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcode", TxtArcode.Text)
                mySqldr = .ExecuteReader()
            End With
            ' HasRows reports whether the reader returned rows, whatever Read returned. The reader
            ' must be closed before the connection can run the delete.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' Delete and audit log share this transaction so that both are committed or neither
            ' is.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Parameters are not cleared before this command, so the delete reuses the @Arcode
            ' value added for the existence check. Clearing happens only after ExecuteNonQuery,
            ' which leaves myCmd empty for the log routine.
            StrSql = "Delete From Arcard "
            StrSql = StrSql & "Where Arcode=" & ArcodeMarker() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With


            Select Case myDatabasetype
                Case 0
                    ' Action code "D" marks the log entry as a deletion; it is written with the
                    ' same connection, command and open transaction.
                    SaveLogAccess(Me.Text, Me.Name, TxtArcode.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtArcode.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtArcode.Text, "D", "", myConn, myCmd, myTr)
            End Select
            ' The grid row is removed before Commit, so a failed commit still leaves it gone from
            ' the grid even though the record rolls back.
            DeleteitemFHD()
            myTr.Commit()
            myConn.Close()

            ClearText()
            '------------------------------------------------------------------------------------
        Catch ex As Exception
            ' Rollback sits in its own empty Try because myTr may be unusable here, for example
            ' when the failure came before BeginTransaction; that error must not replace the one
            ' already shown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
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
    ''' mChkprintdata "P" previews the report and needs mCanprint; any other value opens the
    ''' designer and needs mCandesign. The log later records "P" or "S" to match.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim StrSql As String
        Dim ObjDs As DataSet
        Dim ThisTransOl As OleDbTransaction
        Dim ThisTranssSS As SqlTranSaction
        Dim ThisTranssMS As MySqlTransaction
        Dim rpt As StiReport
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        rpt = New StiReport
        Dim strFile As String = myReportPath & "\Rep_arcard.mrt"

        StrSql = ""
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The first character of ComboShow picks the filter: 1 is Status 'X', 2 is Status 'X'
            ' with nonzero Totalcredit, 3 is Status 'C'; anything else keeps every row for the
            ' code. With mShowall "Y" there is no date limit, and the unfiltered case has no ORDER
            ' BY.
            If mShowall = "Y" Then
                StrSql = "Select * From View_arcard Where Arcode=" & ArcodeMarker() & " "
                If Mid(ComboShow.Text, 1, 1) = "1" Then
                    StrSql = "Select * From View_arcard Where Arcode=" & ArcodeMarker() & " And  Status = '" & "X" & "' Order by Dateline,Times,Refdoc,Taxdoc "
                End If
                If Mid(ComboShow.Text, 1, 1) = "2" Then
                    StrSql = "Select * From View_arcard Where Arcode=" & ArcodeMarker() & " And Totalcredit <> 0 And Status = '" & "X" & "' Order by Dateline,Times,Refdoc,Taxdoc "
                End If
                If Mid(ComboShow.Text, 1, 1) = "3" Then
                    StrSql = "Select * From View_arcard Where Arcode=" & ArcodeMarker() & " And  Status = '" & "C" & "' Order by Dateline,Times,Refdoc,Taxdoc "
                End If
            Else
                StrSql = "Select * From View_arcard Where Arcode=" & ArcodeMarker() & " "
                If Mid(ComboShow.Text, 1, 1) = "1" Then
                    StrSql = "Select * From View_arcard Where Arcode=" & ArcodeMarker() & " And  Status = '" & "X" & "' "
                End If
                If Mid(ComboShow.Text, 1, 1) = "2" Then
                    StrSql = "Select * From View_arcard Where Arcode=" & ArcodeMarker() & " And Totalcredit <> 0 And Status = '" & "X" & "' "
                End If
                If Mid(ComboShow.Text, 1, 1) = "3" Then
                    StrSql = "Select * From View_arcard Where Arcode=" & ArcodeMarker() & " And  Status = '" & "C" & "' "
                End If

                ' Outside show-all mode every filter is narrowed to the TxtBeginday to TxtEndday
                ' range. For example, option 2 gives "...Where Arcode=? And Totalcredit <> 0 And
                ' Status = 'X'  And Dateline Between <begin> And <end>  Order by
                ' Dateline,Times,Refdoc,Taxdoc".
                StrSql = StrSql & " And Dateline Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                StrSql = StrSql & " Order by Dateline,Times,Refdoc,Taxdoc "
            End If
            '------------------------------------------------------------------------------------
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(StrSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(StrSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(StrSql, myConn)
            End Select
            ' Each query text contains exactly one Arcode placeholder, so one parameter is enough
            ' for both positional and named binding.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Arcode", TxtArcode.Text)
            ObjDs = New DataSet
            ' The table name "View_arcard" is what RegData registers with the report, so it must
            ' match the data source the report template expects.
            myAdapter.Fill(ObjDs, "View_arcard")
            ' An empty result blocks only previewing; the designer still opens with no rows so the
            ' layout can be edited.
            If mChkprintdata = "P" Then
                If ObjDs.Tables("View_arcard").Rows.Count = 0 Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            rpt.ScriptLanguage = StiReportLanguageType.VB
            ' The template is loaded from myReportPath and compiled before its variables are set;
            ' the values below fill the header and totals from the company globals and the form's
            ' fields.
            rpt.Load(strFile)
            rpt.Compile()
            rpt("Companyname") = myCompanyName
            rpt("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            rpt("Companytel") = myCompanyTel
            rpt("Companyfax") = myCompanyFax
            rpt("Printname") = myUserName
            rpt("Companyreg") = myCompanyReg
            rpt("Companytax") = myCompanyTax
            rpt("Artel") = TxtArtel.Text
            rpt("Arfax") = TxtArfax.Text
            rpt("Totalcreditmoney") = TxtTotalcreditmoney.Value
            rpt.RegData(ObjDs)
            If mChkprintdata = "P" Then
                rpt.Show()
            Else
                rpt.Design()
            End If
            ' The print or design is logged only after Show or Design returns, in its own short
            ' transaction on the connection that is still open.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDb.OleDbCommand
                    ThisTransOl = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtArcode.Text, "P", "", myConn, myCmd, ThisTransOl)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtArcode.Text, "S", "", myConn, myCmd, ThisTransOl)
                    End If
                    ThisTransOl.Commit()

                Case 1
                    myCmd = New SqlClient.SqlCommand
                    ThisTranssSS = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtArcode.Text, "P", "", myConn, myCmd, ThisTranssSS)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtArcode.Text, "S", "", myConn, myCmd, ThisTranssSS)
                    End If
                    ThisTranssSS.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    ThisTranssMS = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtArcode.Text, "P", "", myConn, myCmd, ThisTranssMS)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtArcode.Text, "S", "", myConn, myCmd, ThisTranssMS)
                    End If
                    ThisTranssMS.Commit()
            End Select
            myConn.Close()

            '------------------------------------------------------------------------------------
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The wait cursor is reset here as well as on the empty-result exit, so every path out
            ' of the method restores it.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the code box with any text, even spaces, reloads the card for that code.
    ''' </summary>
    Private Sub TxtArcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtArcode.Leave
        If Me.TxtArcode.Text.Length > 0 Then
            ShowArcard(Me.TxtArcode.Text)
        End If
    End Sub

    ''' <summary>
    ''' The search form is placed at the stored screen position in "ORG" layout and centred in "FHD"
    ''' layout.
    ''' </summary>
    Private Sub BtnSeekArcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekArcode.Click
        Dim f As New Frm_seekarcard
        If myFormSize = "ORG" Then f.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then f.StartPosition = FormStartPosition.CenterScreen
        f.ShowDialog(Me)
        f.Dispose()
        ' After the dialog closes, a non-blank myFormParameterStrA is taken as the chosen code.
        ' myFormParameterStrB "1" to "3" sets ComboShow to index 0 to 2 before loading, so the
        ' filter shown matches the search; other values leave the combo unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            If myFormParameterStrB = "1" Then Me.ComboShow.SelectedIndex = 0
            If myFormParameterStrB = "2" Then Me.ComboShow.SelectedIndex = 1
            If myFormParameterStrB = "3" Then Me.ComboShow.SelectedIndex = 2
            ShowArcard(myFormParameterStrA)
            GridView.Focus()
        End If
    End Sub
End Class
