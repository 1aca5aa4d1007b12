' Deletes one document from Arreducehead and undoes its effects in a single database transaction;
' the print and design toolbar buttons share PrintData. DeleteData first checks the delete
' permission, a non-blank document number, the user's confirmation and that the head row exists.
' It then runs in order: UpdateStockTotal, RecalcStcardLot, reading Newall, deleting the head,
' detail, lot, stock-card and cash rows, and an optional Arcard adjustment. After the log entry
' and DeleteitemFHD it commits. The form fields myConn, myCmd, mySqldr and myTr carry the
' connection, command, reader and transaction between these steps and into the helpers.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    Private Sub DeleteData()
        ' A value of "N" in mCandelete ends the delete silently, with no message.
        If mCandelete = "N" Then Return
        ' Trim means a number made only of spaces also counts as blank and gets the warning.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        ' The provider follows myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL. New
        ' connection and command objects are made on each call.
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
        Dim sSql As String = ""
        Try
            With myConn
                ' The connection is closed first because ADO.NET does not allow ConnectionString
                ' to change on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            sSql = "Select * From  Arreducehead Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            ' HasRows reports whether the result has any row at all, so the check holds whatever
            ' Read returned. This check runs before the transaction starts.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Return
            End If
            ' The reader must be closed before BeginTransaction and before the next command, since
            ' the connection serves only one open reader at a time.
            mySqldr.Close()
            'Start Transaction
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            'Update Stock Total For Onhand 
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)

            'Update Stcard LotNumber For UpdateLotcard
            RecalcStcardLot(myTr)

            ' Cnewall stays 0 when no head row is read, and then the Arcard update below leaves
            ' Totalreduce unchanged.
            Dim Cnewall As Decimal = 0
            ' Newall is read after the stock helpers have run but before the head row is deleted,
            ' because after that delete the value can no longer be read.
            sSql = "Select * From Arreducehead Where Docno =@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Item returns Object, and converting it to Decimal throws on DBNull; the Catch
                ' below then rolls back the whole delete.
                Cnewall = mySqldr.Item("Newall")
            End If
            mySqldr.Close()

            sSql = "Delete From Arreducehead "
            sSql &= "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            sSql = "Delete From Arreducedetail "
            sSql &= "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            sSql = "Delete From Arreducelotno "
            sSql &= "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            ' Srcdoc is matched to this form's Name, so only the stock-card rows this form wrote
            ' for the document number are removed.
            sSql = "Delete From Stcard "
            sSql &= "Where Refdoc=@Refdoc And Srcdoc= '" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            'Cash
            sSql = "Delete From Cashhead "
            sSql &= "Where Refdoc=@Refdoc And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            ' Cashdetail rows are removed by the same Refdoc and Srcdoc pair as Cashhead, inside
            ' the same transaction.
            sSql = "Delete From Cashdetail "
            sSql &= "Where Refdoc=@Refdoc And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            ' Only SelectedIndex 1 changes the sales card; every other choice skips the Arcard
            ' step.
            If ComboSaletype.SelectedIndex = 1 Then
                ' ปรับยอดขาย
                Dim Cttm As Decimal = 0
                Dim Cttp As Decimal = 0
                Dim Cttr As Decimal = 0
                Dim Cttadd As Decimal = 0
                Dim Ctc As Decimal = 0
                sSql = "Select * From Arcard Where Refdoc =@Refdoc "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    ' Arcard is keyed by the sale document in TxtSaledoc, not by this form's
                    ' document number.
                    .Parameters.AddWithValue("@Refdoc", TxtSaledoc.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    Cttm = mySqldr.Item("Totalmoney")
                    Cttp = mySqldr.Item("Totalpayment")
                    Cttr = mySqldr.Item("Totalreduce")
                    Cttadd = mySqldr.Item("Totaladd")
                End If
                mySqldr.Close()
                ' Newall is taken out of Totalreduce and the credit is worked out again. For
                ' example, money 1000, payment 200, reduce 150, Newall 50 and add 0 give a new
                ' reduce of 100 and a credit of (1000-200)-100+0 = 700.
                Ctc = ((Cttm - Cttp) - (Cttr - Cnewall)) + Cttadd
                sSql = "Update Arcard Set "
                sSql &= "Totalreduce =" & (Cttr - Cnewall) & ","
                sSql &= "Totalcredit =" & Ctc & " "
                sSql &= " Where Refdoc =@Refdoc "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Refdoc", TxtSaledoc.Text)
                    .ExecuteNonQuery()
                End With
            End If
            ' The parameters are cleared so the log helper receives an empty collection on the
            ' shared command.
            myCmd.Parameters.Clear()

            ' The log writer is picked by the same provider switch and is given myTr, so the "D"
            ' entry commits or rolls back together with the deletions.
            Select Case myDatabasetype
                Case 0 : SaveLogAccess(Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1 : SaveLogSQLServer(Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2 : SaveLogMySQL(Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select

            DeleteitemFHD()

            ' The commit comes only after every step above has succeeded. RemoveFromAccount runs
            ' after the connection closes, so it is outside this transaction.
            myTr.Commit()
            myConn.Close()
            RemoveFromAccount()
            ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            ' Rollback sits in an empty Try because myTr may not exist yet, if the failure came
            ' before BeginTransaction, or may already be finished.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally also runs after the early "not found" Return inside the Try, so the title
            ' goes back to Add mode even when nothing was deleted.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripPrint.Click
        ' Both toolbar handlers call PrintData and differ only in the mode letter they pass.
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
