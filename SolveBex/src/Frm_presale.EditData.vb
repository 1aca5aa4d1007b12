' Saves the edits made on the presale form back to an existing document. EditData checks the grid,
' asks the user to confirm, and opens a connection of the configured database type. It confirms
' the header row exists and reads the customer's tax ID and branch. Then, inside one transaction,
' it rewrites the header, replaces every detail row with the grid's non-blank rows, writes an edit
' log entry and calls EdititemFHD before committing. SqlText escapes every free-text value that is
' pasted into the SQL strings.
Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    Private Sub EditData()
        Dim vSql As String = ""
        Dim i As Integer
        Dim j As Integer
        Dim vMycall As Integer
        Dim vArtaxid As String
        Dim vArbranchcode As String

        Dim vTotalcost As Decimal

        If mCanedit = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Counts blank-code rows until the first row with a code, which resets the count and stops
        ' the scan. The count stays above zero only when no row has a code: for codes "", "", "A"
        ' it ends at 0, but for "", "" it ends at 2 and the save is refused.
        vMycall = 0
        GridView.MoveFirst()
        For j = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                vMycall = vMycall + 1
            Else
                vMycall = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        ' The scan moves the focused row, so it is reset before the checks and the insert loop
        ' that read the focused row.
        GridView.MoveFirst()

        If vMycall > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' An empty grid never enters the scan loop and leaves the count at 0, so it needs its own
        ' check.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SQL Server and 2 MySQL, and the same value picks the log routine
        ' further down.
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
        vSql = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            vSql = "Select * From  Presalehead Where Docno='" & SqlText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' An edit needs an existing header for this document number; if none is found the
            ' method leaves inside Try, so Finally still runs.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close() : myConn.Close() : Exit Sub
            Else
                ' The reader is closed before the next command runs on the same connection.
                mySqldr.Close()
            End If

            ' If the customer code matches no row, tax ID and branch are saved as empty strings.
            vArtaxid = ""
            vArbranchcode = ""
            vSql = "Select * From Arcode Where Arcode='" & SqlText(TxtArcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                vArtaxid = mySqldr.Item("Artaxid")
                vArbranchcode = mySqldr.Item("Arbranchcode")
            End If
            mySqldr.Close()

            ' The transaction starts only after the two lookups, so those reads are not part of
            ' it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            vTotalcost = 0

            ' The summary is refreshed first so that Sumcost reflects the current grid rows; that
            ' value is stored as the header's Totalcost.
            GridView.UpdateTotalSummary()
            vTotalcost = Sumcost.SummaryItem.SummaryValue

            vSql = "Update Presalehead Set "
            vSql = vSql & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            vSql = vSql & "Times='" & SqlText(TxtTimes.Text) & "',"
            vSql = vSql & "Arcode='" & SqlText(TxtArcode.Text) & "',"
            vSql = vSql & "Artitle='" & SqlText(TxtArtitle.Text) & "',"
            vSql = vSql & "Arname='" & SqlText(TxtArname.Text) & "',"
            vSql = vSql & "Araddr1='" & SqlText(TxtAraddr1.Text) & "',"
            vSql = vSql & "Araddr2='" & SqlText(TxtAraddr2.Text) & "',"
            vSql = vSql & "Aremail='" & SqlText(TxtAremail.Text) & "',"
            vSql = vSql & "Artel='" & SqlText(TxtArtel.Text) & "',"
            vSql = vSql & "Arfax='" & SqlText(TxtArfax.Text) & "',"
            ' Combo boxes contribute only their first character, while numeric editors are
            ' concatenated without quotes or escaping.
            vSql = vSql & "Arpricetype='" & Mid(ComboArpricetype.Text, 1, 1) & "',"
            vSql = vSql & "Armember='" & Mid(ComboArmember.Text, 1, 1) & "',"
            vSql = vSql & "Promotioncode='" & SqlText(TxtPromotioncode.Text) & "',"
            vSql = vSql & "Saletype='" & Mid(ComboSaletype.Text, 1, 1) & "',"
            vSql = vSql & "Dateline='" & CheckDate(TxtDateline.DateTime) & "',"
            vSql = vSql & "Sendday='" & CheckDate(TxtSendday.DateTime) & "',"
            vSql = vSql & "Taxtype='" & Mid(ComboTaxtype.Text, 1, 1) & "',"
            vSql = vSql & "Taxrate=" & TxtTaxrate.Value & ","
            vSql = vSql & "Personcode='" & SqlText(TxtPersoncode.Text) & "',"
            vSql = vSql & "Totalamount=" & TxtTotalamount.Value & ","
            vSql = vSql & "Totalreducepercent=" & TxtTotalreducepercent.Value & ","
            vSql = vSql & "Totalreducemoney=" & TxtTotalreducemoney.Value & ","
            vSql = vSql & "Totalpromotion=" & TxtTotalpromotion.Value & ","
            vSql = vSql & "Totalall=" & TxtTotalall.Value & ","
            vSql = vSql & "Totaltrade=" & TxtTotaltrade.Value & ","
            vSql = vSql & "Totaltax=" & TxtTotaltax.Value & ","
            vSql = vSql & "Refdeposit='" & SqlText(TxtRefdeposit.Text) & "',"
            vSql = vSql & "Totaldeposit=" & TxtTotaldeposit.Value & ","
            vSql = vSql & "Totalremain=" & TxtTotalremain.Value & ","
            vSql = vSql & "Totalcost=" & vTotalcost & ","
            vSql = vSql & "Condition1='" & SqlText(TxtCondition1.Text) & "',"
            vSql = vSql & "Condition2='" & SqlText(TxtCondition2.Text) & "',"
            vSql = vSql & "Comments='" & SqlText(TxtComments.Text) & "',"
            ' Status is stored as the combo's selected index, not its text.
            vSql = vSql & "Presalestatus='" & ComboPresalestatus.SelectedIndex & "',"
            vSql = vSql & "Usercode='" & SqlText(myUserCode) & "',"
            vSql = vSql & "Artaxid='" & SqlText(vArtaxid) & "',"
            vSql = vSql & "Arbranchcode='" & SqlText(vArbranchcode) & "',"
            vSql = vSql & "Totalnovat=" & TxtTotalnovat.Value & " "
            vSql = vSql & " Where Docno ='" & SqlText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Detail rows are not updated in place: all rows for the document are deleted and
            ' rebuilt from the grid in the same transaction, so a failure leaves the old rows
            ' after rollback.
            vSql = "Delete From Presaledetail "
            vSql = vSql & "Where Docno='" & SqlText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridView.MoveFirst()
            ' Rows with a blank code are skipped, but Item is still the grid position plus one;
            ' rows A, blank, B are saved as items 1 and 3.
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    vSql = "Insert Into Presaledetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    vSql = vSql & " Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Price,Sumprice,Cost,Sumcost,"
                    vSql = vSql & " Reduceitempercent,Reduceitemmoney,Amount,Freestatus,Freelink,Saleacc,Vatcalc)"
                    vSql = vSql & " Values ('" & SqlText(TxtDocno.Text) & "',"
                    vSql = vSql & "" & i + 1 & ","
                    vSql = vSql & "'" & SqlText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                    vSql = vSql & "'" & SqlText(GridView.GetFocusedRowCellValue("Stdes")) & "',"
                    vSql = vSql & "'" & SqlText(GridView.GetFocusedRowCellValue("Stgroupcode")) & "',"
                    vSql = vSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    vSql = vSql & "'" & SqlText(GridView.GetFocusedRowCellValue("Usecount")) & "',"
                    vSql = vSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    ' Rows whose SNtype starts with "Y" are saved with an empty location code.
                    If Mid(CStr(GridView.GetFocusedRowCellValue("SNtype")), 1, 1) = "Y" Then
                        vSql = vSql & "'',"
                    Else
                        vSql = vSql & "'" & SqlText(GridView.GetFocusedRowCellValue("Locationcode")) & "',"
                    End If
                    vSql = vSql & "'" & Mid(CStr(GridView.GetFocusedRowCellValue("Cuttype")), 1, 1) & "',"
                    vSql = vSql & "'" & Mid(CStr(GridView.GetFocusedRowCellValue("Costtype")), 1, 1) & "',"
                    vSql = vSql & "'" & Mid(CStr(GridView.GetFocusedRowCellValue("Stminus")), 1, 1) & "',"
                    vSql = vSql & "'" & Mid(CStr(GridView.GetFocusedRowCellValue("SNtype")), 1, 1) & "',"
                    vSql = vSql & "'" & Mid(CStr(GridView.GetFocusedRowCellValue("SNshow")), 1, 1) & "',"
                    vSql = vSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","
                    vSql = vSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    vSql = vSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Price")) & ","
                    vSql = vSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumprice")) & ","
                    vSql = vSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                    vSql = vSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    vSql = vSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    vSql = vSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    vSql = vSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & ","
                    ' Freestatus is always 'N' and Freelink 0 for rows written here.
                    vSql = vSql & "'N',"
                    vSql = vSql & "" & 0 & ","
                    vSql = vSql & "'" & SqlText(GridView.GetFocusedRowCellValue("Saleacc")) & "',"
                    vSql = vSql & "'" & SqlText(GridView.GetFocusedRowCellValue("Vatcalc")) & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next

            ' The log entry uses action "E" and receives the open transaction, so it commits or
            ' rolls back with the edit.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            ' Runs before Commit while the transaction is still open.
            EdititemFHD()

            myTr.Commit()
            myConn.Close()

            GridView.MoveFirst()
            ' After a successful save the form is cleared only when the global setting is "Y".
            If myClearText = "Y" Then Me.ClearText()

            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' The rollback is wrapped because it can fail, for example when the error came before
            ' BeginTransaction; that failure is ignored so the original message is the one shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on success, on error and on the not-found exit inside Try, so the title always
            ' returns to Add mode afterwards.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Nothing and DBNull become empty text. Single quotes are doubled so the value stays inside
    ''' its quoted literal: O'Brien becomes O''Brien.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Dim vText As String = CStr(value).Replace("'", "''")
        ' MySQL treats backslash as an escape character in string literals by default, so for
        ' database type 2 it is doubled as well.
        If myDatabasetype = 2 Then vText = vText.Replace("\", "\\")
        Return vText
    End Function

End Class
