' Deletes the document numbered in TxtDocno together with its rows in the detail, lot, serial,
' stock card and cash tables, inside one transaction. The transaction runs on an OleDb, SQL Server
' or MySQL connection chosen by myDatabasetype. Before the deletes, stock totals and lots are
' reversed. When the buy type is at index 1, the Apcard totals for TxtRecvdoc are also adjusted.
' Serial numbers in the mySN table are restored on Stcard, and a "D" log entry is written in the
' same transaction before commit. The print and design toolbar buttons both route to PrintData,
' differing only in the mode letter.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks run in a fixed order before any database work: delete permission, a non-blank
    ''' document number, then user confirmation. Only after these does it open the connection,
    ''' confirm the document exists and start the transaction.
    ''' </summary>
    Private Sub DeleteData()
        Dim mysql As String
        Dim dr1 As OleDbDataReader
        Dim tr1 As OleDbTransaction

        Dim dr2 As SqlDataReader
        Dim tr2 As SqlTransaction

        Dim dr3 As MySqlDataReader
        Dim tr3 As MySqlTransaction
        Dim mtemp1 As Decimal
        Dim mtemp2 As Decimal
        Dim mtemp3 As Decimal
        Dim mtemp4 As Decimal
        Dim mtemp5 As Decimal
        Dim i As Integer

        ' A value of "N" leaves silently, with no message to the user.
        If mCandelete = "N" Then
            Exit Sub
        End If

        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The provider pair is built fresh for each delete. A myDatabasetype other than 0, 1 or 2
        ' leaves myConn and myCmd as they were last assigned.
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
        mysql = ""
        Try
            With myConn
                ' The connection is closed first because ADO.NET will not accept a new
                ' ConnectionString while the connection is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            'Check Rundoc
            mysql = "Select * From  Apaddhead" & " Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Connection = myConn
                ' The existence check runs before BeginTransaction, so a missing document exits
                ' with nothing to roll back. The Exit Sub inside Try still runs the Finally block.
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader must be closed before the next command runs on the same connection.
            mySqldr.Close()
            myCmd.Parameters.Clear()

            ' UpdateStockTotal with "CUT" and RecalcStcardLot run inside the transaction before
            ' any rows are deleted. This means they act while this document's detail and Stcard
            ' rows still exist.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)
            RecalcStcardLot(myTr)
            'Delete Apaddhead 
            mysql = "Delete From Apaddhead "
            mysql = mysql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            'Delete Apadddetail
            mysql = "Delete From Apadddetail "
            mysql = mysql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            'Delete Apaddlotno
            mysql = "Delete From Apaddlotno "
            mysql = mysql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'Delete Stcard
            mysql = "Delete From Stcard "
            ' Srcdoc is matched to this form's Name, so only Stcard rows posted by this form for
            ' the document are removed. Rows with the same Refdoc from other sources stay.
            mysql = mysql & "Where Refdoc=@Refdoc And Srcdoc= '" & Name & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Cash header and detail rows are filtered the same way, by Refdoc plus this form's
            ' Name.
            mysql = "Delete From Cashhead "
            mysql = mysql & "Where Refdoc=@Refdoc And Srcdoc= '" & Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            mysql = "Delete From Cashdetail "
            mysql = mysql & "Where Refdoc=@Refdoc And Srcdoc= '" & Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'Delete ApaddSN 
            mysql = "Delete From ApaddSN "
            mysql = mysql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Apcard is touched only for buy type index 1. It is looked up by TxtRecvdoc, not by
            ' the document number being deleted.
            If ComboBuytype.SelectedIndex = 1 Then
                mtemp1 = 0
                mtemp2 = 0
                mtemp3 = 0
                mtemp4 = 0
                mtemp5 = 0
                mysql = "Select * From Apcard Where Refdoc =@Refdoc "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Refdoc", TxtRecvdoc.Text)
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                ' Only the first matching Apcard row is read. Its values are converted to Decimal,
                ' and a DBNull value raises an exception that rolls back the whole delete.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mtemp1 = mySqldr.Item("Totalmoney")
                    mtemp2 = mySqldr.Item("Totalpayment")
                    mtemp3 = mySqldr.Item("Totalreduce")
                    mtemp4 = mySqldr.Item("Totaladd")
                End If
                mySqldr.Close()
                ' With no Apcard row all four totals stay zero, so Totaladd and Totalcredit both
                ' become the negative of TxtNewall.Value. The update below then matches no
                ' row. Example: money 1000, payment 300, reduce 100, add 150, new 50 gives
                ' Totaladd 150-50=100 and credit 1000-300-100+100=700.
                mtemp4 = mtemp4 - TxtNewall.Value
                mtemp5 = mtemp1 - mtemp2 - mtemp3 + mtemp4
                'Update Apcard
                mysql = "Update Apcard Set "
                ' InvariantCulture keeps the SQL literal's decimal point as a dot in every locale.
                ' For example, 1234.5 is written as 1234.5, never 1234,5.
                mysql = mysql & "Totaladd=" & mtemp4.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                mysql = mysql & "Totalcredit=" & mtemp5.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                mysql = mysql & "Where Refdoc=@Refdoc "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Refdoc", TxtRecvdoc.Text)
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If

            ' Each serial in mySN sets SNstatus to 'Y' on Stcard rows whose Inseries equals that
            ' serial and whose Refdoc equals the trimmed TxtRecvdoc. An empty table skips the
            ' loop.
            If myDataset.Tables("mySN").Rows.Count > 0 Then
                For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                    mysql = "Update Stcard Set"
                    mysql = mysql & " SNstatus='Y'"
                    mysql = mysql & " Where Inseries=@SN "
                    mysql = mysql & " And Refdoc=@Refdoc "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mysql
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@SN", myDataset.Tables("mySN").Rows(i).Item("SN").ToString())
                        .Parameters.AddWithValue("@Refdoc", Trim(TxtRecvdoc.Text))
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Next
            End If
            myCmd.Parameters.Clear()

            ' The log entry passes the same connection, command and transaction. It is therefore
            ' committed or rolled back together with the deletes.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            ' DeleteitemFHD runs before Commit, while the transaction is still open.
            DeleteitemFHD()
            myTr.Commit()
            myConn.Close()
            ' RemoveFromAccount and ClearText run only after a successful commit, outside the
            ' transaction. If one of them throws, the Catch attempts a rollback of an already
            ' committed transaction, and the nested Try discards that error.
            RemoveFromAccount()
            ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' The nested Try absorbs a failed Rollback. This happens when the error came
                ' before BeginTransaction or after Commit, when there may be no transaction left
                ' to undo.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally runs on success, on failure and on the not-found exit. Each time it resets
            ' mChkrundoc, returns the title to Add mode and closes the connection.
            mChkrundoc = "N"
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Print and design share PrintData and differ only in the mode letter passed, "P" here and "D"
    ''' for design.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub


End Class
