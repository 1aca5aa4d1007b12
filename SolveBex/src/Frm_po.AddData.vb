Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    Private Sub AddData()

        If mCanadd = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim Cnt As Integer = 0

        GridView.MoveFirst()
        For I = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                Cnt = Cnt + 1
            Else
                Cnt = 0
                Exit For
            End If
            GridView.MoveNext()
        Next I
        GridView.MoveFirst()
        If Cnt > 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        'เริ่มการบันทึกลงฐานข้อมูล
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDb.OleDbType
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
                myDbType = New MySql.Data.MySqlClient.MySqlDbType
        End Select

        Dim mSql As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then '**ออกเลขที่เอกสารการทำรายการ
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    mSql = "Update Docno Set Podocrun=Podocrun Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.AddWithValue("@BranchNo", myBranchNo)
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                    mSql = "Select * From Docno Where BranchNo = '" & myBranchNo & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            If myWorkBranch = "Y" Then
                                TxtDocno.Text = Trim(mySqldr.Item("Podocref").ToString) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Podocrun") + 1)

                            Else
                                TxtDocno.Text = Trim(mySqldr.Item("Podocref").ToString) & RunDigit(mySqldr.Item("Podocrun") + 1)

                            End If
                            Dim Mcheck As Integer
                            Mcheck = mySqldr.Item("Podocrun")
                            Mcheck = Mcheck + 1
                            mySqldr.Close()
                            mSql = "Update Docno Set Podocrun=" & Mcheck & " Where BranchNo = '" & myBranchNo & "'"
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTr

                            .ExecuteNonQuery()
                        End If
                        mySqldr.Close()
                    End With

                End If
            End If
            'เพิ่มใบสั่งซื้อ
            mSql = "Select * From  Pohead Where Docno='" & QuoteText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()
            End With

            'Insert ข้อมูลส่วนหัว
            mSql = "Insert Into  Pohead (Docno,Refdoc,Days,Times,Apcode,Aptitle,Apname,Apaddr1,Apaddr2,Apemail,"
            mSql = mSql & " Aptel,Apfax,Buytype,Sendday,Taxtype,Taxrate,Totalamount,Totalreducepercent,Totalreducemoney,"
            mSql = mSql & " Refdeposit,Totaldeposit,Totalall,Totaltrade,Totaltax,Totalremain,Comments,Usercode,Aptaxid,Apbranchcode,BranchNo,Totalnovat)"
            mSql = mSql & " Values( '" & QuoteText(TxtDocno.Text) & "', "
            mSql = mSql & "'" & QuoteText(TxtRefdoc.Text) & "', "
            mSql = mSql & "'" & CheckDate(TxtDays.DateTime) & "', "
            mSql = mSql & "'" & QuoteText(TxtTimes.Text) & "', "
            mSql = mSql & "'" & QuoteText(TxtApcode.Text) & "', "
            mSql = mSql & "'" & QuoteText(TxtAptitle.Text) & "', "
            mSql = mSql & "'" & QuoteText(TxtApname.Text) & "', "
            mSql = mSql & "'" & QuoteText(TxtApaddr1.Text) & "', "
            mSql = mSql & "'" & QuoteText(TxtApaddr2.Text) & "', "
            mSql = mSql & "'" & QuoteText(TxtApemail.Text) & "', "
            mSql = mSql & "'" & QuoteText(TxtAptel.Text) & "', "
            mSql = mSql & "'" & QuoteText(TxtApfax.Text) & "', "
            If ComboBuytype.SelectedIndex = 0 Then
                mSql = mSql & "'1',"
            ElseIf ComboBuytype.SelectedIndex = 1 Then
                mSql = mSql & "'2',"
            ElseIf ComboBuytype.SelectedIndex = 2 Then
                mSql = mSql & "'3',"
            ElseIf ComboBuytype.SelectedIndex = 3 Then
                mSql = mSql & "'4',"
            End If
            mSql = mSql & "'" & CheckDate(TxtSendday.DateTime) & "',"
            If ComboTaxtype.SelectedIndex = 0 Then
                mSql = mSql & "'1',"
            ElseIf ComboTaxtype.SelectedIndex = 1 Then
                mSql = mSql & "'2',"
            ElseIf ComboTaxtype.SelectedIndex = 2 Then
                mSql = mSql & "'3',"
            ElseIf ComboTaxtype.SelectedIndex = 3 Then
                mSql = mSql & "'4',"
            End If
            mSql = mSql & "" & TxtTaxrate.Value & ", "
            mSql = mSql & "" & TxtTotalamount.Value & ", "
            mSql = mSql & "" & TxtTotalreducepercent.Value & ", "
            mSql = mSql & "" & TxtTotalreducemoney.Value & ", "
            mSql = mSql & "'" & QuoteText(TxtRefdeposit.Text) & "', "
            mSql = mSql & "" & TxtTotaldeposit.Value & ", "
            mSql = mSql & "" & TxtTotalall.Value & ", "
            mSql = mSql & "" & TxtTotaltrade.Value & ", "
            mSql = mSql & "" & TxtTotaltax.Value & ", "
            mSql = mSql & "" & TxtTotalremain.Value & ", "
            mSql = mSql & "'" & QuoteText(TxtComments.Text) & "', "
            mSql = mSql & "'" & myUserCode & "',"
            mSql = mSql & "'" & QuoteText(TxtAptaxid.Text) & "',"
            mSql = mSql & "'" & QuoteText(Trim(TxtApbranchcode.Text)) & "',"
            mSql = mSql & "'" & myBranchNo & "',"
            mSql = mSql & "" & TxtTotalnovat.Value & ") "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'บันทึกส่วนรายการ
            GridView.MoveFirst()
            For J = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    mSql = "Insert Into Podetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,Costtype,Stminus,SNtype,"
                    mSql = mSql & "Quan,Stquan,Cost,Sumcost,Reduceitempercent,Reduceitemmoney,Amount,Buyacc,Vatcalc)"
                    mSql = mSql & " Values ('" & QuoteText(TxtDocno.Text) & "',"
                    mSql = mSql & "" & J + 1 & ","
                    mSql = mSql & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                    mSql = mSql & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stdes")) & "',"
                    mSql = mSql & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stgroupcode")) & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Stitem") & "',"
                    mSql = mSql & "'" & QuoteText(GridView.GetFocusedRowCellValue("Usecount")) & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Stcut") & "',"
                    mSql = mSql & "'" & QuoteText(GridView.GetFocusedRowCellValue("Locationcode")) & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Cuttype") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Costtype") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Stminus") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("SNtype") & "',"
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & ","
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Buyacc") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Vatcalc") & "')"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                GridView.MoveNext()
            Next J

            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select

            AdditemFHD()
            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()

            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            'ปลดการขัดขวาง
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        Return "" & value
    End Function

    Private Function QuoteText(ByVal value As Object) As String
        ' A quote in the text is doubled so that it stays inside the SQL literal.
        Return Replace("" & value, "'", "''")
    End Function
End Class
