' Saves a new presale document. AddData checks the form, opens a connection for the configured
' provider, and runs a ReadCommitted transaction. Inside it, the code may take the next document
' number from Docno, rejects a number already in Presalehead, reads the customer's tax id and
' branch code, inserts one header row and one detail row per filled grid line, logs the add and
' calls AdditemFHD, then commits. Each statement is built as text, with SqlQuote escaping strings
' and SqlNumber normalising grid numbers. The form-level myConn, myCmd, myTr and mySqldr are
' reused by every statement in turn.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    Private Sub AddData()

        ' When adding is not allowed, the method returns without any message.
        If mCanadd = "N" Then
            Exit Sub
        End If

        ' A document number is required even when one is allocated later, because the number is
        ' typed or prefilled before saving.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' kk counts blank Stcode rows from the top and is reset to 0 at the first row that has a
        ' code, so it stays above 0 only when every row is blank. For example, rows "", "", "A01"
        ' give 2 then 0 and pass, while rows "", "" end at 2 and are rejected.
        Dim kk As Integer = 0

        ' GetFocusedRowCellValue reads the focused row, so the loop walks the grid by moving focus
        ' and then puts it back on the first row.
        GridView.MoveFirst()

        For I As Integer = 0 To GridView.RowCount - 1

            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                kk = kk + 1
            Else
                kk = 0
                Exit For
            End If

            GridView.MoveNext()

        Next

        GridView.MoveFirst()

        If kk > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        ' With zero rows the loop never runs and kk stays 0, so an empty grid needs this separate
        ' check.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SQL Server and 2 MySQL; any other value leaves myConn and myCmd as
        ' they already were.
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

        Dim myDr As SqlDataReader
        Dim myqr As String = ""

        Try
            With myConn
                ' ADO.NET does not allow ConnectionString to change on an open connection, so an
                ' open one is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every later command is bound to this transaction, so the numbering update, header,
            ' details and log commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            If myRunDoc = "Y" Then

                If mChkrundoc = "Y" Then

                    Dim pRun As Integer

                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    myqr = "Update Docno Set Presaledocrun=Presaledocrun Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
                    ' OleDb uses positional "?" markers and ignores the parameter name, so the
                    ' same AddWithValue call serves all three providers.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myqr
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.AddWithValue("@BranchNo", myBranchNo)
                        .ExecuteNonQuery()
                        ' Parameters are cleared so that the later commands, which reuse myCmd, do
                        ' not carry this parameter.
                        .Parameters.Clear()
                    End With

                    myqr = "Select * From Docno Where BranchNo = '" & SqlQuote(myBranchNo) & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myqr
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' When the branch has no Docno row, TxtDocno keeps whatever it already held
                    ' and no run is updated.
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' The new number is the branch prefix Presaledocref, optionally
                            ' followed by the branch number and "-", then RunDigit of the stored
                            ' run plus one. With Presaledocrun at 41, RunDigit(42) is used and 42
                            ' is written back.
                            TxtDocno.Text = Trim(mySqldr.Item("Presaledocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Presaledocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr.Item("Presaledocref")) & RunDigit(mySqldr.Item("Presaledocrun") + 1)
                        End If
                        pRun = mySqldr.Item("Presaledocrun")
                        pRun = pRun + 1
                        mySqldr.Close()
                        myqr = "Update Docno Set Presaledocrun=" & pRun & " Where BranchNo = '" & SqlQuote(myBranchNo) & "'"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = myqr
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' Closing a data reader a second time has no effect, so this call covers the
                    ' path where no row was found.
                    mySqldr.Close()

                End If

            End If

            ' The duplicate check applies to both allocated and typed numbers.
            myqr = "Select * From  Presalehead Where Docno='" & SqlQuote(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myqr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                '---Duplicate document---
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                ' The method exits before Commit, so nothing in this transaction is committed,
                ' including the run increment; the Finally block still runs.
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()


            '--------------
            Dim mArtaxid As String = ""
            Dim mArbranchcode As String = ""

            ' When the customer code is not found, the tax id and branch code are stored as empty
            ' strings.
            myqr = "Select * From Arcode Where Arcode='" & SqlQuote(TxtArcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myqr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mArtaxid = mySqldr.Item("Artaxid")
                mArbranchcode = mySqldr.Item("Arbranchcode")
            End If
            mySqldr.Close()
            '---

            Dim mys As Decimal = 0

            ' The footer summary is refreshed so that Sumcost reflects the current grid; its value
            ' becomes Totalcost.
            GridView.UpdateTotalSummary()
            mys = Sumcost.SummaryItem.SummaryValue


            ' The values below must follow this column list position by position; a value that is
            ' added or left out shifts every later column.
            myqr = "Insert Into Presalehead (Docno,Days,Times,Arcode,Artitle,Arname,Araddr1,Araddr2,Aremail,Artel,"
            myqr = myqr & " Arfax,Arpricetype,Armember,Promotioncode,Saletype,Dateline,Sendday,Taxtype,Taxrate,Personcode,Totalamount,"
            myqr = myqr & " Totalreducepercent,Totalreducemoney,Totalpromotion,Totalall,Totaltrade,Totaltax,Refdeposit,Totaldeposit,"
            myqr = myqr & " Totalremain,Totalcost,Condition1,Condition2,Comments,Presalestatus,Usercode,Artaxid,Arbranchcode,BranchNo,Totalnovat) "
            myqr = myqr & "Values ('" & SqlQuote(TxtDocno.Text) & "',"
            myqr = myqr & "'" & CheckDate(TxtDays.DateTime) & "',"
            myqr = myqr & "'" & SqlQuote(TxtTimes.Text) & "',"
            myqr = myqr & "'" & SqlQuote(TxtArcode.Text) & "',"
            myqr = myqr & "'" & SqlQuote(TxtArtitle.Text) & "',"
            myqr = myqr & "'" & SqlQuote(TxtArname.Text) & "',"
            myqr = myqr & "'" & SqlQuote(TxtAraddr1.Text) & "',"
            myqr = myqr & "'" & SqlQuote(TxtAraddr2.Text) & "',"
            myqr = myqr & "'" & SqlQuote(TxtAremail.Text) & "',"
            myqr = myqr & "'" & SqlQuote(TxtArtel.Text) & "',"
            myqr = myqr & "'" & SqlQuote(TxtArfax.Text) & "',"
            ' Price types 0 to 5 map to A, B, C, D, E and L. With no matching index, no value is
            ' appended, the value count no longer matches the columns, and the insert fails and
            ' rolls back.
            If ComboArpricetype.SelectedIndex = 0 Then
                myqr = myqr & "'A', "
            ElseIf ComboArpricetype.SelectedIndex = 1 Then
                myqr = myqr & "'B', "
            ElseIf ComboArpricetype.SelectedIndex = 2 Then
                myqr = myqr & "'C', "
            ElseIf ComboArpricetype.SelectedIndex = 3 Then
                myqr = myqr & "'D', "
            ElseIf ComboArpricetype.SelectedIndex = 4 Then
                myqr = myqr & "'E', "
            ElseIf ComboArpricetype.SelectedIndex = 5 Then
                myqr = myqr & "'L', "
            End If
            If ComboArmember.SelectedIndex = 0 Then
                myqr = myqr & "'N', "
            ElseIf ComboArmember.SelectedIndex = 1 Then
                myqr = myqr & "'Y', "
            End If
            myqr = myqr & "'" & SqlQuote(TxtPromotioncode.Text) & "',"
            ' Sale type and tax type below are stored as the selected index plus one.
            If ComboSaletype.SelectedIndex = 0 Then
                myqr = myqr & "1, "
            ElseIf ComboSaletype.SelectedIndex = 1 Then
                myqr = myqr & "2, "
            ElseIf ComboSaletype.SelectedIndex = 2 Then
                myqr = myqr & "3, "
            ElseIf ComboSaletype.SelectedIndex = 3 Then
                myqr = myqr & "4, "
            End If
            myqr = myqr & "'" & CheckDate(TxtDateline.DateTime) & "',"
            myqr = myqr & "'" & CheckDate(TxtSendday.DateTime) & "',"
            If ComboTaxtype.SelectedIndex = 0 Then
                myqr = myqr & "1, "
            ElseIf ComboTaxtype.SelectedIndex = 1 Then
                myqr = myqr & "2, "
            ElseIf ComboTaxtype.SelectedIndex = 2 Then
                myqr = myqr & "3, "
            End If
            ' Numeric fields are appended without quotes, using the default text of each control's
            ' Value.
            myqr = myqr & "" & TxtTaxrate.Value & ","
            myqr = myqr & "'" & SqlQuote(TxtPersoncode.Text) & "',"
            myqr = myqr & "" & TxtTotalamount.Value & ","
            myqr = myqr & "" & TxtTotalreducepercent.Value & ","
            myqr = myqr & "" & TxtTotalreducemoney.Value & ","
            myqr = myqr & "" & TxtTotalpromotion.Value & ","
            myqr = myqr & "" & TxtTotalall.Value & ","
            myqr = myqr & "" & TxtTotaltrade.Value & ","
            myqr = myqr & "" & TxtTotaltax.Value & ","
            myqr = myqr & "'" & SqlQuote(TxtRefdeposit.Text) & "',"
            myqr = myqr & "" & TxtTotaldeposit.Value & ","
            myqr = myqr & "" & TxtTotalremain.Value & ","
            ' mys is the grid Sumcost total from the summary read above.
            myqr = myqr & "" & mys & ","
            myqr = myqr & "'" & SqlQuote(TxtCondition1.Text) & "',"
            myqr = myqr & "'" & SqlQuote(TxtCondition2.Text) & "',"
            myqr = myqr & "'" & SqlQuote(TxtComments.Text) & "',"
            ' The status is stored as its selected index written as quoted text.
            myqr = myqr & "'" & ComboPresalestatus.SelectedIndex & "',"
            myqr = myqr & "'" & SqlQuote(myUserCode) & "',"
            myqr = myqr & "'" & SqlQuote(mArtaxid) & "',"
            myqr = myqr & "'" & SqlQuote(mArbranchcode) & "',"
            myqr = myqr & "'" & SqlQuote(myBranchNo) & "',"
            myqr = myqr & "" & TxtTotalnovat.Value & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myqr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            '-----------
            Dim D2 As Integer

            GridView.MoveFirst()

            ' Item is the grid position plus one, so skipped blank rows leave gaps. For example,
            ' rows A, blank, B are saved as items 1 and 3.
            For D2 = 0 To GridView.RowCount - 1

                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    '---Add Line Detail---
                    myqr = "Insert Into Presaledetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    myqr = myqr & " Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Price,Sumprice,Cost,Sumcost,"
                    myqr = myqr & " Reduceitempercent,Reduceitemmoney,Amount,Freestatus,Freelink,Saleacc,Vatcalc)"
                    myqr = myqr & " Values ('" & SqlQuote(TxtDocno.Text) & "',"
                    myqr = myqr & "" & D2 + 1 & ","
                    myqr = myqr & "'" & SqlQuote(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                    myqr = myqr & "'" & SqlQuote(GridView.GetFocusedRowCellValue("Stdes")) & "',"
                    myqr = myqr & "'" & SqlQuote(GridView.GetFocusedRowCellValue("Stgroupcode")) & "',"
                    myqr = myqr & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    myqr = myqr & "'" & SqlQuote(GridView.GetFocusedRowCellValue("Usecount")) & "',"
                    myqr = myqr & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & ","

                    ' Lines whose SNtype starts with Y are stored with an empty location code.
                    If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "Y" Then
                        myqr = myqr & "'',"
                    Else
                        myqr = myqr & "'" & SqlQuote(GridView.GetFocusedRowCellValue("Locationcode")) & "',"
                    End If

                    ' These flag columns keep only the first character of the grid text.
                    myqr = myqr & "'" & SqlQuote(Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & "',"
                    myqr = myqr & "'" & SqlQuote(Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & "',"
                    myqr = myqr & "'" & SqlQuote(Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & "',"
                    myqr = myqr & "'" & SqlQuote(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & "',"
                    myqr = myqr & "'" & SqlQuote(Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & "',"
                    myqr = myqr & "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","
                    myqr = myqr & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    myqr = myqr & "" & SqlNumber(GridView.GetFocusedRowCellValue("Price")) & ","
                    myqr = myqr & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumprice")) & ","
                    myqr = myqr & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                    myqr = myqr & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    myqr = myqr & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    myqr = myqr & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    myqr = myqr & "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & ","
                    ' Each saved line gets Freestatus 'N' and Freelink 0.
                    myqr = myqr & "'N',"
                    myqr = myqr & "" & 0 & ","
                    myqr = myqr & "'" & SqlQuote(GridView.GetFocusedRowCellValue("Saleacc")) & "',"
                    myqr = myqr & "'" & SqlQuote(GridView.GetFocusedRowCellValue("Vatcalc")) & "')"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myqr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If

                GridView.MoveNext()
            Next


            ' The log entry with action "A" is passed the same connection, command and
            ' transaction.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select

            '---Addon-FHD---
            AdditemFHD()

            ' The commit is reached only after the log and AdditemFHD return without throwing.
            myTr.Commit()
            myConn.Close()

            GridView.MoveFirst()

            ' The form is cleared only when myClearText is "Y"; otherwise the saved values stay on
            ' screen.
            If myClearText = "Y" Then
                ClearText()
            End If

            ' While this flag is "N", a later save in this form skips number allocation.
            mChkrundoc = "N"


        Catch ex As Exception
            ' The failure may come before BeginTransaction or after the connection has closed, so
            ' any error from Rollback is swallowed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try

        Finally

            ' This also runs on the duplicate-number exit inside the Try, resetting the title to
            ' add mode and closing the connection.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string. For MySQL, backslashes are doubled
    ''' first, because MySQL treats them as escapes by default. Single quotes are then doubled, so
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlQuote(ByVal value As Object) As String
        Dim s As String = "" & value
        If myDatabasetype = 2 Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function

    Private Function SqlNumber(ByVal value As Object) As String
        Dim s As String = "" & value
        ' Empty text is returned as 0. A non-string numeric value is returned as its own text. A
        ' numeric string is re-read through CDec, and a non-numeric string makes CDec throw, which
        ' AddData catches and rolls back.
        If s.Length = 0 Then Return "0"
        ' Numbers that are not strings skip CDec and are written using their own ToString text.
        If Not TypeOf value Is String AndAlso IsNumeric(value) Then Return s
        Return "" & CDec(s)
    End Function
End Class
