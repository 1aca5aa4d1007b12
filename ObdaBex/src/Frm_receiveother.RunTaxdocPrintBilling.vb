' Gives a sale its tax document number, stores it and can print the bill, and also removes the
' cash rows tied to this document. RunTaxdoc and DeleteCashData build a fresh connection and
' command for the database type and run every statement in one ReadCommitted transaction, through
' the shared myConn, myCmd, myTr and mySqldr fields. AddSqlParameter supplies each placeholder, so
' parameters must be added in the same order their placeholders appear in the SQL text. RunTaxdoc
' commits before it calls PrintBilling. The number reaches the caller through myFormParameterStrA
' when the form closes.
Partial Public Class Frm_receiveother
    Inherits System.Windows.Forms.Form

    Private Function AddSqlParameter(ByVal mName As String, ByVal mValue As Object) As String
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
        If myDatabaseType = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Does database work only when LabelTaxdoc is blank. When a number is already shown, nothing
    ''' is written and the Finally block just closes the connection.
    ''' </summary>
    Private Sub RunTaxdoc()
        ' For a myDatabaseType other than 0, 1 or 2, myConn and myCmd keep whatever objects they
        ' held before.
        Select Case myDatabaseType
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
        Dim mSql As String = ""
        Dim mTempdocrun, mTaxdocrun As Integer
        ' Keeps the label text as it was on entry, so the Catch block can put it back.
        Dim mTaxdoc As String = LabelTaxdoc.Text
        Try
            With myConn
                ' ConnectionString can only be set on a closed connection, so a connection still
                ' open from an earlier call is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every command below is given myTr, because a command on a connection with a pending
            ' transaction must be enlisted in it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            If Trim(LabelTaxdoc.Text).Length = 0 Then
                'Get Docno.
                myCmd.Parameters.Clear()
                ' Locks the branch row first, so only one save at a time reads and bumps the run.
                mSql = "Update Docno Set Tempdocrun=Tempdocrun, Taxslipdocrun=Taxslipdocrun Where BranchNo = " & AddSqlParameter("BranchNo", myBranchNo)
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                myCmd.Parameters.Clear()
                mSql = "Select * From Docno Where BranchNo = " & AddSqlParameter("BranchNo", myBranchNo) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                ' If the branch has no Docno row, no number is built and the Salehead update below
                ' writes the label unchanged.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' Tax type "3" draws from the Tempdoc counter, and every other type draws from
                    ' the Taxslip counter.
                    If LabelTaxtype.Text = "3" Then
                        If myWorkBranch = "Y" Then
                            If myRunsametaxdoc = "Y" Then
                                ' With Tempdocref "TMP" and Tempdocrun 41, this gives "TMP00-"
                                ' followed by RunDigit(42). The branch case puts the trimmed
                                ' branch number before the dash instead of "00".
                                LabelTaxdoc.Text = Trim(mySqldr("Tempdocref")) & "00-" & RunDigit(mySqldr("Tempdocrun") + 1)
                            Else
                                LabelTaxdoc.Text = Trim(mySqldr("Tempdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr("Tempdocrun") + 1)
                            End If
                        Else
                            LabelTaxdoc.Text = Trim(mySqldr("Tempdocref")) & RunDigit(mySqldr("Tempdocrun") + 1)
                        End If
                        ' The run is copied out before the reader closes, because its columns
                        ' cannot be read after Close.
                        mTempdocrun = mySqldr("Tempdocrun")
                        mTempdocrun = mTempdocrun + 1
                        mySqldr.Close()
                        ' Under "Y" the update has no Where clause, so every branch row gets the
                        ' same Tempdocrun and the branches share one sequence.
                        If myRunsametaxdoc = "Y" Then
                            mSql = "Update Docno Set Tempdocrun=" & mTempdocrun & ""
                        Else
                            mSql = "Update Docno Set Tempdocrun=" & mTempdocrun & " Where BranchNo = '" & myBranchNo & "'"
                        End If

                        ' Clears the BranchNo parameter left from the Select, since this text
                        ' carries no placeholder of its own.
                        myCmd.Parameters.Clear()

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    Else
                        LabelTaxdoc.Text = Trim(myCompanyBranchcode) & Trim(mySqldr("Taxdocref")) & RunDigit(mySqldr("Taxdocrun") + 1)
                        If myWorkBranch = "Y" Then
                            If myRunsametaxdoc = "Y" Then
                                LabelTaxdoc.Text = Trim(mySqldr("Taxslipdocref")) & "00-" & RunDigit(mySqldr("Taxslipdocrun") + 1)
                            Else
                                LabelTaxdoc.Text = Trim(mySqldr("Taxslipdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr("Taxslipdocrun") + 1)
                            End If
                        Else
                            LabelTaxdoc.Text = Trim(mySqldr("Taxslipdocref")) & RunDigit(mySqldr("Taxslipdocrun") + 1)
                        End If
                        mTaxdocrun = mySqldr("Taxslipdocrun")
                        mTaxdocrun = mTaxdocrun + 1
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                        ' Same shared-versus-per-branch choice as the Tempdoc path, here applied
                        ' to Taxslipdocrun.
                        If myRunsametaxdoc = "Y" Then
                            mSql = "Update Docno Set Taxslipdocrun=" & mTaxdocrun & ""
                        Else
                            mSql = "Update Docno Set Taxslipdocrun=" & mTaxdocrun & " Where BranchNo = " & AddSqlParameter("BranchNo", myBranchNo)
                        End If
                        'Update Docno.
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                End If
                ' Covers the path where no row was found. An open reader blocks further commands
                ' on the same connection.
                mySqldr.Close()
                'Update Salehead Taxdoc.
                myCmd.Parameters.Clear()
                ' Writes the number onto the sale header and zeroes Recvmoney and Changemoney.
                ' Taxdoc is added before Docno to match the placeholder order.
                mSql = "Update Salehead Set Taxdoc = " & AddSqlParameter("Taxdoc", LabelTaxdoc.Text) & ",Recvmoney=0,"
                mSql = mSql & "Changemoney=0  Where Docno=" & AddSqlParameter("Docno", LabelDocno.Text)

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                ' The counter and the sale row are committed together before any printing starts.
                myTr.Commit()
                myConn.Close()

                ' mChkPrintbill is a one-shot flag, cleared whether or not printing happens.
                If mChkPrintbill = True Then
                    ' A print error lands in the Catch block. There Rollback throws on the already
                    ' committed transaction, so the label reset is skipped and the stored number
                    ' stays shown.
                    If myPOSPrintnow = "Y" Then PrintBilling()
                    mChkPrintbill = False
                End If
            End If
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' Rollback can itself throw, for example when the failure came before
                ' BeginTransaction or after Commit. That error is swallowed.
                myTr.Rollback()
                ' The counter was not raised, so the number given above is not kept either.
                LabelTaxdoc.Text = mTaxdoc
            Catch

            End Try
        Finally
            ' Runs on every path, including after Exit Sub. Closing an already closed connection
            ' does nothing.
            myCmd.Parameters.Clear()
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the Cashhead and Cashdetail rows whose Srcdoc is myFormName and whose Refdoc is this
    ''' document number. Both deletes run in one transaction, so either both take effect or neither
    ''' does.
    ''' </summary>
    Private Sub DeleteCashData()
        Select Case myDatabaseType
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
        Dim mSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            myCmd.Parameters.Clear()
            mSql = "Delete From Cashhead Where Srcdoc=" & AddSqlParameter("Srcdoc", myFormName) & " And Refdoc=" _
                & AddSqlParameter("Refdoc", LabelDocno.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Cleared again because AddSqlParameter only appends, and the Srcdoc and Refdoc names
            ' would otherwise repeat.
            myCmd.Parameters.Clear()
            mSql = "Delete From Cashdetail Where Srcdoc=" & AddSqlParameter("Srcdoc", myFormName) & " And Refdoc=" _
                & AddSqlParameter("Refdoc", LabelDocno.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myTr.Commit()
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            myCmd.Parameters.Clear()
            myConn.Close()
        End Try
    End Sub

    Private Sub Frm_receiveother_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Hands the current tax document number back through the shared field. It is blank when no
        ' number was assigned.
        myFormParameterStrA = LabelTaxdoc.Text
    End Sub

    Private Sub BtnPrintbill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintbill.Click
        PrintBilling()
    End Sub

    Private Sub PrintBilling()
        ' A sale without a tax document number is never printed.
        If Trim(LabelTaxdoc.Text).Length = 0 Then
            Exit Sub
        End If
        ' Passes only the first character of the sale type. CDec throws if the total is not
        ' numeric, and the error goes to the caller.
        ChkMemberscore(Frm_main.LabelArcode.Text, Frm_main.TxtDays.DateTime, CDec(TxtTotalmoney.Text), Mid(Frm_main.LabelSaletype.Text, 1, 1))
        ' Print types "1" and "2" use the slip document with a zero left margin. Any other value
        ' goes to the custom bill with "P".
        If myPOSPrintbilltype = "1" Or myPOSPrintbilltype = "2" Then
            PrintBillSlip.DefaultPageSettings.Margins.Left = 0
            PrintBillSlip.Print()
        Else
            Call PrintCustomBill("P")
        End If
    End Sub

End Class
