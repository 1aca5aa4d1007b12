' Deletes the current Apcode record together with its Apphone, Apcontact and Apcard rows in one
' transaction, keeps the GridViewSeekapcode lookup grid in step with adds, edits and deletes, and
' handles the print and design toolbar buttons. DeleteData uses the shared myModule connection,
' command, reader and transaction objects, choosing the provider classes from myDatabasetype. It
' confirms the record exists, runs the four deletes, removes the grid row and then commits. Any
' exception rolls the transaction back. The grid helpers do nothing when myModule.myFormSize is
' "ORG".
Imports Microsoft.VisualBasic
Imports DevExpress.Utils
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.OleDb
Imports Stimulsoft.Report
Imports System.Resources


Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    Private Sub AdditemFHD()
        If myModule.myFormSize = "ORG" Then Exit Sub

        ' Adds a grid row holding the code and name currently in the text boxes.
        GridViewSeekapcode.AddNewRow()
        GridViewSeekapcode.SetFocusedRowCellValue(GridViewSeekapcode.Columns("Apcode"), TxtApcode.Text)
        GridViewSeekapcode.SetFocusedRowCellValue(GridViewSeekapcode.Columns("Apname"), TxtApname.Text)

        ' A second AddNewRow ends editing of the filled row, and the blank row it creates is
        ' deleted straight away, so only the filled row remains.
        GridViewSeekapcode.AddNewRow()
        GridViewSeekapcode.DeleteRow(GridViewSeekapcode.FocusedRowHandle)

    End Sub
    Private Sub EdititemFHD()
        If myModule.myFormSize = "ORG" Then Exit Sub
        ' Every row whose Apcode matches gets the new name, not just the first one.
        For row As Integer = 0 To GridViewSeekapcode.RowCount - 1
            If GridViewSeekapcode.GetRowCellValue(row, GridViewSeekapcode.Columns("Apcode")) = TxtApcode.Text Then
                GridViewSeekapcode.SetRowCellValue(row, GridViewSeekapcode.Columns("Apname"), TxtApname.Text)
            End If
        Next

        ' If the grid has no rows, the edited record is added the same way AdditemFHD does it.
        If GridViewSeekapcode.RowCount = 0 Then
            GridViewSeekapcode.AddNewRow()
            GridViewSeekapcode.SetFocusedRowCellValue(GridViewSeekapcode.Columns("Apcode"), TxtApcode.Text)
            GridViewSeekapcode.SetFocusedRowCellValue(GridViewSeekapcode.Columns("Apname"), TxtApname.Text)

            GridViewSeekapcode.AddNewRow()
            GridViewSeekapcode.DeleteRow(GridViewSeekapcode.FocusedRowHandle)
        End If
    End Sub
    Private Sub DeleteitemFHD()
        If myModule.myFormSize = "ORG" Then Exit Sub
        ' Only the first matching row is removed. Exit For is needed because the loop bound is
        ' fixed at RowCount - 1 while a deletion shifts the later rows up.
        For row As Integer = 0 To GridViewSeekapcode.RowCount - 1
            If GridViewSeekapcode.GetRowCellValue(row, GridViewSeekapcode.Columns("Apcode")) = TxtApcode.Text Then
                GridViewSeekapcode.DeleteRow(row)
                Exit For
            End If
        Next
    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    Private Sub AddApcodeParameter()
        ' Leaves exactly one parameter on the shared command, so it serves every statement
        ' DeleteData runs. OleDb binds the "?" placeholder by position, so the name is used only
        ' by the named-parameter providers.
        myModule.myCmd.Parameters.Clear()
        Dim mParam As Object = myModule.myCmd.CreateParameter()
        mParam.ParameterName = "@Apcode"
        mParam.Value = TxtApcode.Text
        myModule.myCmd.Parameters.Add(mParam)
    End Sub
    Private Sub DeleteData()
        ' When deleting is not permitted, the click is ignored with no message.
        If mCandelete = "N" Then Exit Sub

        ' An empty or whitespace-only code shows a warning and stops before any database work.
        If Trim(TxtApcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Value 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL, all held in the shared
        ' myModule objects.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDbConnection
                myModule.myCmd = New OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySqlConnection
                myModule.myCmd = New MySqlCommand
        End Select

        ' OleDb uses the positional "?" placeholder, while the SqlClient and MySQL providers use
        ' the named @Apcode.
        Dim mApcodeParam As String = If(myModule.myDatabasetype = 0, "?", "@Apcode")
        Dim mySql As String = ""
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            ' Every command below is given this transaction, so all four deletes commit or roll
            ' back together.
            myModule.myTr = myModule.myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            AddApcodeParameter()
            'Check Retrieve Record
            mySql = "Select * From  Apcode Where Apcode=" & mApcodeParam
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                myModule.mySqldr = .ExecuteReader
            End With
            myModule.mySqldr.Read()

            ' When the code is not found, the connection is closed without a commit, and the
            ' Finally block still resets the form title.
            If myModule.mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                myModule.mySqldr.Close()
                myModule.myConn.Close()
                Exit Sub
            End If
            ' The reader has to be closed before the same connection can run the delete commands.
            myModule.mySqldr.Close()

            'Delete Apcode
            mySql = "Delete From Apcode "
            mySql = mySql & "Where Apcode=" & mApcodeParam
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .ExecuteNonQuery()
            End With

            'Delete Apphone
            mySql = "Delete From Apphone "
            mySql = mySql & "Where Apcode=" & mApcodeParam
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .ExecuteNonQuery()
            End With

            'Delete Apcontact
            mySql = "Delete From Apcontact "
            mySql = mySql & "Where Apcode=" & mApcodeParam
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .ExecuteNonQuery()
            End With

            'Delete Apcard
            mySql = "Delete From Apcard "
            mySql = mySql & "Where Apcode=" & mApcodeParam
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .ExecuteNonQuery()
            End With

            ' The grid row is removed before the commit.
            DeleteitemFHD()

            myModule.myTr.Commit()
            myModule.myConn.Close()
            ClearText()
            ' Clears the flag that the rest of the form reads as mChkrundoc.
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The rollback has its own empty Try so that an error during rollback cannot hide the
            ' original message already shown.
            Try
                myModule.myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every path, including the not-found exit, and puts the form title back into
            ' Add mode.
            Me.Text = myModule.SetMode(mFormtext, "Add")
            myModule.myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' When the third tab (index 2) is selected, the form itself is printed; otherwise
        ' PrintData prints the report.
        If TabControl.SelectedIndex = 2 Then
            PrintFormData()
        Else
            PrintData("P")
        End If
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        ' The "D" mode passes design mode to PrintData, while the print button passes "P".
        PrintData("D")

    End Sub
    Private Sub PrintFormData()
        PrintForm.PrinterSettings.DefaultPageSettings.Landscape = True
        ' PrinterSettings margins are in hundredths of an inch, so this gives a half-inch top
        ' margin and a 1.5-inch left margin on a landscape page.
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Top = 50
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Left = 150
        PrintForm.Print()
    End Sub

End Class
