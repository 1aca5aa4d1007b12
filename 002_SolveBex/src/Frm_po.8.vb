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
            mSql = "Select * From  Pohead Where Docno='" & TxtDocno.Text & "'"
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
            mSql = mSql & " Values( '" & TxtDocno.Text & "', "
            mSql = mSql & "'" & TxtRefdoc.Text & "', "
            mSql = mSql & "'" & CheckDate(TxtDays.DateTime) & "', "
            mSql = mSql & "'" & TxtTimes.Text & "', "
            mSql = mSql & "'" & TxtApcode.Text & "', "
            mSql = mSql & "'" & TxtAptitle.Text & "', "
            mSql = mSql & "'" & TxtApname.Text & "', "
            mSql = mSql & "'" & TxtApaddr1.Text & "', "
            mSql = mSql & "'" & TxtApaddr2.Text & "', "
            mSql = mSql & "'" & TxtApemail.Text & "', "
            mSql = mSql & "'" & TxtAptel.Text & "', "
            mSql = mSql & "'" & TxtApfax.Text & "', "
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
            mSql = mSql & "'" & TxtRefdeposit.Text & "', "
            mSql = mSql & "" & TxtTotaldeposit.Value & ", "
            mSql = mSql & "" & TxtTotalall.Value & ", "
            mSql = mSql & "" & TxtTotaltrade.Value & ", "
            mSql = mSql & "" & TxtTotaltax.Value & ", "
            mSql = mSql & "" & TxtTotalremain.Value & ", "
            mSql = mSql & "'" & TxtComments.Text & "', "
            mSql = mSql & "'" & myUserCode & "',"
            mSql = mSql & "'" & TxtAptaxid.Text & "',"
            mSql = mSql & "'" & Trim(TxtApbranchcode.Text) & "',"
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
                    mSql = mSql & " Values ('" & TxtDocno.Text & "',"
                    mSql = mSql & "" & J + 1 & ","
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Stcode") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Stdes") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Stgroupcode") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Stitem") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Usecount") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Stcut") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Locationcode") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Cuttype") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Costtype") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Stminus") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("SNtype") & "',"
                    mSql = mSql & "" & GridView.GetFocusedRowCellValue("Quan") & ","
                    mSql = mSql & "" & GridView.GetFocusedRowCellValue("Stquan") & ","
                    mSql = mSql & "" & GridView.GetFocusedRowCellValue("Cost") & ","
                    mSql = mSql & "" & GridView.GetFocusedRowCellValue("Sumcost") & ","
                    mSql = mSql & "" & GridView.GetFocusedRowCellValue("Reduceitempercent") & ","
                    mSql = mSql & "" & GridView.GetFocusedRowCellValue("Reduceitemmoney") & ","
                    mSql = mSql & "" & GridView.GetFocusedRowCellValue("Amount") & ","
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

End Class
