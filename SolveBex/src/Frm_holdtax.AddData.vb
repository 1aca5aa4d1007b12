' Saves a new withholding-tax document from this form as one HoldTax row, inside a single
' transaction on whichever database provider myDatabasetype selects. AddData first rejects a
' document number that already exists. When both run-number flags are "Y", it takes the next
' number from the branch's Docno row, writes it into TxtDocno and advances the stored counter. It
' then builds the insert, with text values bound through AddTextParameter, and calls AdditemFHD
' before committing.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_holdtax
    Inherits System.Windows.Forms.Form

    Private Function AddTextParameter(ByVal cmd As IDbCommand, ByVal value As String) As String
        Dim prm As IDbDataParameter = cmd.CreateParameter()
        prm.ParameterName = "@p" & cmd.Parameters.Count
        prm.Value = value
        cmd.Parameters.Add(prm)
        ' Type 0 is the OleDb provider, which binds "?" placeholders by position and ignores
        ' names, so parameters must be added in the same order their placeholders appear in the
        ' text.
        If myDatabasetype = 0 Then Return "?"
        Return prm.ParameterName
    End Function

    Private Sub AddData()
        
        ' Type 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL; any other value leaves
        ' myConn and myCmd as they were before this call.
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
        Dim mySql As String
        Dim myMaxno, myRunno As Integer
        Dim Dr2 As OleDbDataReader
        Dim Tr2 As OleDbTransaction
        Dim Dr5 As SqlDataReader
        Dim Tr5 As SqlTransaction
        Dim Dr8 As MySqlDataReader
        Dim Tr8 As MySqlTransaction
        ' The number must be non-empty even when auto-numbering will later replace it, because the
        ' duplicate check below runs on the typed value.
        If TxtDocno.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Answering No leaves before any connection is opened.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' An open connection is closed first so the connection string can be reassigned
                ' and reopened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every command that follows is attached to myTr, so the counter updates and the
            ' insert commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            myCmd.Parameters.Clear()
            mySql = "Select * From HoldTax Where Docno=" & AddTextParameter(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' Read is called only so that HasRows can be tested, and one row is enough to count as
            ' a duplicate. In that path nothing is committed, and the Finally block closes the
            ' connection.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' The reader must be closed before the same connection runs another command.
                mySqldr.Close()
                myCmd.Parameters.Clear()
                ' Numbering happens only when both flags are "Y"; otherwise the number typed by
                ' the user is saved as it is.
                If myRunDoc = "Y" Then
                    If mChkrundoc = "Y" Then
                        ' Locks the branch row first, so only one save at a time reads and bumps the run.
                        mySql = "Update Docno Set Holdtaxdocrun=Holdtaxdocrun Where BranchNo = " & AddTextParameter(myCmd, myBranchNo)
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                        myCmd.Parameters.Clear()
                        mySql = "Select * From Docno Where BranchNo = '" & myBranchNo & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        ' The number shown is the stored run plus one. Say the run is 41 and the
                        ' branch is "01": with myWorkBranch "Y" and myRunsametaxdoc not "Y", the
                        ' result is the trimmed Holdtaxdocref, then "01-", then RunDigit(42). With
                        ' both flags "Y", "00-" replaces the branch part.
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            If myWorkBranch = "Y" Then
                                If myRunsametaxdoc = "Y" Then
                                    TxtDocno.Text = Trim(mySqldr.Item("Holdtaxdocref")) & "00-" & RunDigit(mySqldr.Item("Holdtaxdocrun") + 1)
                                Else
                                    TxtDocno.Text = Trim(mySqldr.Item("Holdtaxdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Holdtaxdocrun") + 1)
                                End If
                            Else
                                TxtDocno.Text = Trim(mySqldr.Item("Holdtaxdocref")) & RunDigit(mySqldr.Item("Holdtaxdocrun") + 1)
                            End If
                            ' myMaxno gets the same run+1 value that went into TxtDocno, so the
                            ' stored counter matches the number just issued.
                            myMaxno = mySqldr.Item("Holdtaxdocrun")
                            myMaxno += 1
                            mySqldr.Close()
                            ' With a shared run the update has no Where clause, so the counter on
                            ' every Docno row is set to the same value, and every branch continues
                            ' from this number.
                            If myRunsametaxdoc = "Y" Then
                                mySql = "Update Docno Set Holdtaxdocrun=" & myMaxno & ""
                            Else
                                mySql = "Update Docno Set Holdtaxdocrun=" & myMaxno & " Where BranchNo = '" & myBranchNo & "'"
                            End If
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                        ' This close also covers the case where no Docno row was found, so the
                        ' reader is closed before the insert runs; TxtDocno then keeps the typed
                        ' number.
                        mySqldr.Close()
                    End If
                End If
                ' The column list order must match the Values order built below: 9 text fields, 13
                ' dates, 13 amounts, 13 rates, 13 totals, 8 flags, then Comments, Totaltax,
                ' Totalmoney, Days and Des.
                mySql = "Insert Into HoldTax(Docno,Refdoc,Apcode,Apname,Apaddr1,Apaddr2,"
                mySql &= " Aptaxid,Apbranchcode,ApID,Day1,Day2,Day3,Day4,Day5,Day6,Day7,Day8,Day9,Day10,Day11,Day12,Day13,"
                mySql &= " Money1,Money2,Money3,Money4,Money5,Money6,Money7,Money8,Money9,Money10,Money11,Money12,Money13,"
                mySql &= " Rate1,Rate2,Rate3,Rate4,Rate5,Rate6,Rate7,Rate8,Rate9,Rate10,Rate11,Rate12,Rate13,"
                mySql &= " Total1,Total2,Total3,Total4,Total5,Total6,Total7,Total8,Total9,Total10,Total11,Total12,Total13,"
                mySql &= " Check1,Check2,Check3,Check4,Check5,Check6,Check7,Check8,"
                mySql &= " Comments,Totaltax,Totalmoney,Days,Des)"
                ' Clearing here restarts parameter numbering at @p0 for the insert, dropping any
                ' parameters left from the counter update.
                myCmd.Parameters.Clear()
                mySql &= " Values (" & AddTextParameter(myCmd, TxtDocno.Text) & ","
                mySql &= "" & AddTextParameter(myCmd, TxtRefdoc.Text) & ","
                mySql &= "" & AddTextParameter(myCmd, TxtApcode.Text) & ","
                mySql &= "" & AddTextParameter(myCmd, TxtApname.Text) & ","
                mySql &= "" & AddTextParameter(myCmd, TxtApaddr1.Text) & ","
                mySql &= "" & AddTextParameter(myCmd, TxtApaddr2.Text) & ","
                mySql &= "" & AddTextParameter(myCmd, TxtAptaxno.Text) & ","
                mySql &= "" & AddTextParameter(myCmd, TxtBranchcodeap.Text) & ","
                mySql &= "" & AddTextParameter(myCmd, TxtApno.Text) & ","
                ' Dates are quoted literals from CheckDate and add no parameter; amounts, rates and
                ' totals go as parameters, so that no regional decimal comma reaches the Values list.
                mySql &= "'" & CheckDate(TxtDay1.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay2.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay3.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay4.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay5.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay6.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay7.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay8.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay9.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay10.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay11.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay12.DateTime) & "',"
                mySql &= "'" & CheckDate(TxtDay13.DateTime) & "',"

                mySql &= "" & AddSqlParam(TxtMoney1.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney2.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney3.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney4.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney5.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney6.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney7.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney8.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney9.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney10.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney11.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney12.Value) & ","
                mySql &= "" & AddSqlParam(TxtMoney13.Value) & ","

                mySql &= "" & AddSqlParam(TxtRate1.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate2.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate3.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate4.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate5.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate6.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate7.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate8.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate9.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate10.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate11.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate12.Value) & ","
                mySql &= "" & AddSqlParam(TxtRate13.Value) & ","

                mySql &= "" & AddSqlParam(TxtTotal1.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal2.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal3.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal4.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal5.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal6.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal7.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal8.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal9.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal10.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal11.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal12.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotal13.Value) & ","
                ' Each checkbox becomes a quoted 'Y' or 'N' literal and adds no parameter, so it
                ' does not shift the positional binding.
                If ChkTax1.Checked = True Then
                    mySql &= "'Y',"
                Else
                    mySql &= "'N',"
                End If
                If ChkTax2.Checked = True Then
                    mySql &= "'Y',"
                Else
                    mySql &= "'N',"
                End If
                If ChkTax3.Checked = True Then
                    mySql &= "'Y',"
                Else
                    mySql &= "'N',"
                End If
                If ChkTax4.Checked = True Then
                    mySql &= "'Y',"
                Else
                    mySql &= "'N',"
                End If
                If ChkTax5.Checked = True Then
                    mySql &= "'Y',"
                Else
                    mySql &= "'N',"
                End If
                If ChkTax6.Checked = True Then
                    mySql &= "'Y',"
                Else
                    mySql &= "'N',"
                End If
                If ChkTax7.Checked = True Then
                    mySql &= "'Y',"
                Else
                    mySql &= "'N',"
                End If
                If ChkTax8.Checked = True Then
                    mySql &= "'Y',"
                Else
                    mySql &= "'N',"
                End If
                ' Comments and Des are added after the amounts, rates and totals. Their placeholders
                ' still come in text order, which keeps the positional binding right.
                mySql &= "" & AddTextParameter(myCmd, TxtComments.Text) & ","
                mySql &= "" & AddSqlParam(TxtTotaltax.Value) & ","
                mySql &= "" & AddSqlParam(TxtTotalmoney.Value) & ","
                ' Days is written as a quoted date literal like the Day1 to Day13 values, not as a
                ' parameter.
                mySql &= "'" & CheckDate(TxtDays.DateTime) & "',"
                mySql &= "" & AddTextParameter(myCmd, TxtDes.Text) & ")"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                ' AdditemFHD is called before Commit, so an exception it raises reaches the Catch
                ' and rolls back the header insert along with it.
                Call AdditemFHD()
                myTr.Commit()
                ' The form is cleared only after a successful commit and only when myClearText is
                ' "Y".
                If myClearText = "Y" Then
                    Call ClearText()
                End If
            End If
        Catch ex As Exception
            ' The message shows mErrorMsg followed by the provider's exception text, then the
            ' transaction is rolled back.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Any error from Rollback itself is swallowed, so the message already shown stays the
            ' only one the user sees.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' The Finally block runs on success, on a duplicate and on error: it restores the
            ' title through SetMode in "Add" mode, resets the cursor and closes the connection.
            Text = SetMode(mFormtext, "Add")
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
End Class
