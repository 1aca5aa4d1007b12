' Saves edits to an existing receivable invoice, keeps its linked Arcard rows in step, and mirrors
' the change in a side list grid. EditData opens a connection for the configured provider and runs
' every statement in one transaction. It checks that the header row exists, updates it, unlinks
' Arcard rows from the document, replaces all detail lines with the grid rows, and relinks Arcard
' rows by each line's Refdoc. The shared fields myConn, myCmd, myTr and mySqldr carry state
' between these steps. AddCommandParameter always adds to whatever myCmd currently holds, and the
' FHD helpers update GridViewSeekarinvoice only when myFormSize is not "ORG".
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_arinvoice
    Inherits System.Windows.Forms.Form

    Private Sub EditData()
        ' When editing is not allowed, the method returns silently without showing any message.
        If mCanedit = "N" Then
            Exit Sub
        End If
        If TxtDocno.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Nothing has touched the database yet, so answering No leaves everything unchanged.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Every call creates a new connection and command of the configured provider. myDbType
        ' receives the default value of that provider's type enumeration, because xType is never
        ' assigned.
        Select Case myDatabasetype
            Case DatabaseType.Access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                Dim xType As OleDbType
                myDbType = xType
            Case DatabaseType.SqlServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
                Dim xType As SqlDbType
                myDbType = xType
            Case DatabaseType.Mysqlserver
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                Dim xType As MySqlDbType
                myDbType = xType
        End Select
        Dim mySql As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' All later statements run on myTr, so the header, detail and Arcard changes are
            ' either committed together at the end or rolled back together in Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mySql = "Select * From Arinvoicehead Where Docno=@Docno"
            ' myCmd is reused for every statement, so its parameters are cleared first; otherwise
            ' the previous statement's parameters would be sent again.
            myCmd.Parameters.Clear()
            AddCommandParameter("@Docno", TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr

                mySqldr = .ExecuteReader

            End With
            ' HasRows tells whether the Docno query matched anything. On an unknown document the
            ' method exits before any write, and Finally still runs.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader is closed before the next command runs on the same connection.
            mySqldr.Close()

            mySql = "Update Arinvoicehead Set "
            mySql &= "Docday=@Docday,"
            mySql &= "Docdateline=@Docdateline,"
            mySql &= "Arcode=@Arcode,"
            mySql &= "Artitle=@Artitle,"
            mySql &= "Arname=@Arname,"
            mySql &= "Araddr1=@Araddr1,"
            mySql &= "Araddr2=@Araddr2,"
            mySql &= "Aremail=@Aremail,"
            mySql &= "Artel=@Artel,"
            mySql &= "Arfax=@Arfax,"
            mySql &= "Artaxid=@Artaxid,"
            mySql &= "Arbranchcode=@Arbranchcode,"
            mySql &= "Totalall=@Totalall,"
            mySql &= "Usercode=@Usercode,"
            mySql &= "Comments=@Comments "
            mySql &= "Where Docno=@Docno"
            ' OleDb binds parameters by position, not by name, so the parameters must be added in
            ' the same order as the placeholders in mySql.
            myCmd.Parameters.Clear()
            AddCommandParameter("@Docday", CheckDate(TxtDocday.DateTime))
            AddCommandParameter("@Docdateline", CheckDate(TxtDocdateline.DateTime))
            AddCommandParameter("@Arcode", TxtArcode.Text)
            AddCommandParameter("@Artitle", TxtArtitle.Text)
            AddCommandParameter("@Arname", TxtArname.Text)
            AddCommandParameter("@Araddr1", TxtAraddr1.Text)
            AddCommandParameter("@Araddr2", TxtAraddr2.Text)
            AddCommandParameter("@Aremail", TxtAremail.Text)
            AddCommandParameter("@Artel", TxtArtel.Text)
            AddCommandParameter("@Arfax", TxtArfax.Text)
            AddCommandParameter("@Artaxid", TxtArtaxid.Text)
            AddCommandParameter("@Arbranchcode", TxtArbranchcode.Text)
            AddCommandParameter("@Totalall", TxtTotalall.Value)
            ' Concatenating with "" turns a Nothing user code into an empty string instead of a
            ' DBNull.
            AddCommandParameter("@Usercode", "" & myUserCode)
            AddCommandParameter("@Comments", TxtComments.Text)
            AddCommandParameter("@Docno", TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr

                .ExecuteNonQuery()

            End With

            ' Arcard links to this document are cleared first; the reinserted lines link them again.
            mySql = " Update Arcard Set Refarinvoice=''  "
            mySql &= " Where Refarinvoice=@Refarinvoice "
            myCmd.Parameters.Clear()
            AddCommandParameter("@Refarinvoice", TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr

                .ExecuteNonQuery()

            End With

            ' Detail lines are replaced wholesale. For example, with three stored lines and two
            ' grid rows, the delete removes all three and the loop inserts two.
            mySql = "Delete From Arinvoicedetail "
            mySql &= "Where Docno=@Docno"
            myCmd.Parameters.Clear()
            AddCommandParameter("@Docno", TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr

                .ExecuteNonQuery()

            End With

            ' GetFocusedRowCellValue reads only the focused row, so the loop steps through the
            ' rows by moving focus: MoveFirst here and MoveNext at the end of each pass. The
            ' counter i only sets how many passes run.
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                mySql = "Insert Into Arinvoicedetail "
                mySql &= "(Docno,Item,Days,Times,Refdoc,Taxdoc,Dateline,Part,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit) "
                mySql &= "Values (@Docno,@Item,@Days,@Times,@Refdoc,@Taxdoc,@Dateline,@Part,@Totalmoney,@Totalpayment,@Totalreduce,@Totaladd,@Totalcredit)"
                myCmd.Parameters.Clear()
                AddCommandParameter("@Docno", TxtDocno.Text)
                AddCommandParameter("@Item", GridView.GetFocusedRowCellValue("Item"))
                ' If CDate cannot convert a Days or Dateline cell, it throws. The Catch then rolls
                ' back the whole save, including the header update.
                AddCommandParameter("@Days", CheckDate(CDate(GridView.GetFocusedRowCellValue("Days"))))
                ' Text columns are concatenated with "" so empty cells become empty strings. Item
                ' and the money columns pass through unchanged, so a cell returning Nothing is
                ' written as DBNull.
                AddCommandParameter("@Times", "" & GridView.GetFocusedRowCellValue("Times"))
                AddCommandParameter("@Refdoc", "" & GridView.GetFocusedRowCellValue("Refdoc"))
                AddCommandParameter("@Taxdoc", "" & GridView.GetFocusedRowCellValue("Taxdoc"))
                AddCommandParameter("@Dateline", CheckDate(CDate(GridView.GetFocusedRowCellValue("Dateline"))))
                AddCommandParameter("@Part", "" & GridView.GetFocusedRowCellValue("Part"))
                AddCommandParameter("@Totalmoney", GridView.GetFocusedRowCellValue("Totalmoney"))
                AddCommandParameter("@Totalpayment", GridView.GetFocusedRowCellValue("Totalpayment"))
                AddCommandParameter("@Totalreduce", GridView.GetFocusedRowCellValue("Totalreduce"))
                AddCommandParameter("@Totaladd", GridView.GetFocusedRowCellValue("Totaladd"))
                AddCommandParameter("@Totalcredit", GridView.GetFocusedRowCellValue("Totalcredit"))
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr

                    .ExecuteNonQuery()

                End With


                ' Every Arcard row with this Refdoc is linked to the document. A line without a
                ' Refdoc sends an empty string, which links no Arcard row.
                mySql = " Update Arcard Set Refarinvoice=@Refarinvoice  "
                mySql &= " Where Refdoc=@Refdoc And Refdoc<>'' "
                myCmd.Parameters.Clear()
                AddCommandParameter("@Refarinvoice", TxtDocno.Text)
                AddCommandParameter("@Refdoc", "" & GridView.GetFocusedRowCellValue("Refdoc"))

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr

                    .ExecuteNonQuery()

                End With
                GridView.MoveNext()
            Next
            ' Focus is returned to the first grid row after the loop.
            GridView.MoveFirst()

            ' The side list is refreshed before the commit, and the connection is closed right
            ' after it.
            EdititemFHD()
            myTr.Commit()
            myConn.Close()
            ' These resets run only after a successful commit.
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            ' After a failure the transaction is rolled back. The empty inner Catch swallows any
            ' failure of Rollback itself, for example when the connection is already broken, so
            ' only the original error is reported.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Finally runs on every path, including the not-found exit and errors. It resets the
            ' title to "Add" mode and closes the connection; closing an already closed ADO.NET
            ' connection has no effect.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' CreateParameter comes from the current myCmd, so the parameter matches the active provider
    ''' and takes its type from the value. myCmd must therefore be set before this is called. A
    ''' Nothing value is stored as DBNull.Value, so the column is written as SQL NULL.
    ''' </summary>
    Private Sub AddCommandParameter(ByVal name As String, ByVal value As Object)
        Dim p As IDbDataParameter = myCmd.CreateParameter()
        p.ParameterName = name
        p.Value = If(value Is Nothing, DBNull.Value, value)
        myCmd.Parameters.Add(p)
    End Sub

    ''' <summary>
    ''' Adds the header values to the side list as a new row. The second AddNewRow and the DeleteRow
    ''' of the focused row remove the extra blank row this creates, leaving the filled one.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then
        Else
            GridViewSeekarinvoice.AddNewRow()
            GridViewSeekarinvoice.SetFocusedRowCellValue(GridViewSeekarinvoice.Columns("Docday"), TxtDocday.Text)
            GridViewSeekarinvoice.SetFocusedRowCellValue(GridViewSeekarinvoice.Columns("Docno"), TxtDocno.Text)
            GridViewSeekarinvoice.SetFocusedRowCellValue(GridViewSeekarinvoice.Columns("Arname"), TxtArname.Text)
            GridViewSeekarinvoice.SetFocusedRowCellValue(GridViewSeekarinvoice.Columns("Totalall"), TxtTotalall.Value)
            GridViewSeekarinvoice.AddNewRow()
            GridViewSeekarinvoice.DeleteRow(GridViewSeekarinvoice.FocusedRowHandle)
        End If

    End Sub

    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then
        Else
            ' Every row whose Docno matches the form is updated, so duplicate entries all get the
            ' new values.
            For i As Integer = 0 To GridViewSeekarinvoice.RowCount - 1
                If GridViewSeekarinvoice.GetRowCellValue(i, GridViewSeekarinvoice.Columns("Docno")) = TxtDocno.Text Then
                    GridViewSeekarinvoice.SetRowCellValue(i, GridViewSeekarinvoice.Columns("Docday"), TxtDocday.Text)
                    GridViewSeekarinvoice.SetRowCellValue(i, GridViewSeekarinvoice.Columns("Arname"), TxtArname.Text)
                    GridViewSeekarinvoice.SetRowCellValue(i, GridViewSeekarinvoice.Columns("Totalall"), TxtTotalall.Value)
                End If
            Next
            ' A row is added only when the list is empty. A non-empty list that lacks this Docno
            ' gets no new row.
            If GridViewSeekarinvoice.RowCount = 0 Then
                GridViewSeekarinvoice.AddNewRow()
                GridViewSeekarinvoice.SetFocusedRowCellValue(GridViewSeekarinvoice.Columns("Docday"), TxtDocday.Text)
                GridViewSeekarinvoice.SetFocusedRowCellValue(GridViewSeekarinvoice.Columns("Docno"), TxtDocno.Text)
                GridViewSeekarinvoice.SetFocusedRowCellValue(GridViewSeekarinvoice.Columns("Arname"), TxtArname.Text)
                GridViewSeekarinvoice.SetFocusedRowCellValue(GridViewSeekarinvoice.Columns("Totalall"), TxtTotalall.Value)
                GridViewSeekarinvoice.AddNewRow()
                GridViewSeekarinvoice.DeleteRow(GridViewSeekarinvoice.FocusedRowHandle)
            End If
        End If
    End Sub

    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then
        Else
            ' Only the first matching row is deleted. Exiting right after DeleteRow also keeps the
            ' loop from running on row indexes that the deletion has shifted.
            For i As Integer = 0 To GridViewSeekarinvoice.RowCount - 1
                If GridViewSeekarinvoice.GetRowCellValue(i, GridViewSeekarinvoice.Columns("Docno")) = TxtDocno.Text Then
                    GridViewSeekarinvoice.DeleteRow(i)
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The toolbar delete button hands off to DeleteData.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
End Class
