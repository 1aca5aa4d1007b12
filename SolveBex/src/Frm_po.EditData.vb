Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    Private Sub EditData()
        Dim AA As Integer
        Dim myGridrow As Integer
        Dim mySQL As String = ""
        Dim i As Integer

        Dim MyDr1 As OleDb.OleDbDataReader
        Dim MyTr1 As OleDb.OleDbTransaction
        Dim MyDr2 As SqlClient.SqlDataReader
        Dim MyTr2 As SqlClient.SqlTransaction
        Dim MyDr3 As MySql.Data.MySqlClient.MySqlDataReader
        Dim MyTr3 As MySql.Data.MySqlClient.MySqlTransaction

        If mCanedit = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        AA = 0
        GridView.MoveFirst()

        For i = 0 To GridView.RowCount - 1 Step 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                AA = AA + 1
            Else
                AA = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()

        If AA > 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Save and check row data
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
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
        mySQL = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            'Part 1 Save data to pohead
            'Check Exit Docno in pohead
            mySQL = "Select * From  Pohead Where Docno='" & QuoteText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            mySQL = "Update Pohead Set "
            mySQL = mySQL & "Refdoc='" & QuoteText(TxtRefdoc.Text) & "', "
            mySQL = mySQL & "Days='" & CheckDate(CDate(TxtDays.Text)) & "', "
            mySQL = mySQL & "Times='" & QuoteText(TxtTimes.Text) & "', "
            mySQL = mySQL & "Apcode='" & QuoteText(TxtApcode.Text) & "', "
            mySQL = mySQL & "Aptitle='" & QuoteText(TxtAptitle.Text) & "', "
            mySQL = mySQL & "Apname='" & QuoteText(TxtApname.Text) & "', "
            mySQL = mySQL & "Apaddr1='" & QuoteText(TxtApaddr1.Text) & "', "
            mySQL = mySQL & "Apaddr2='" & QuoteText(TxtApaddr2.Text) & "', "
            mySQL = mySQL & "Apemail='" & QuoteText(TxtApemail.Text) & "', "
            mySQL = mySQL & "Aptel='" & QuoteText(TxtAptel.Text) & "', "
            mySQL = mySQL & "Apfax='" & QuoteText(TxtApfax.Text) & "', "

            If ComboBuytype.SelectedIndex = 0 Then
                mySQL = mySQL & "Buytype='1', "
            ElseIf ComboBuytype.SelectedIndex = 1 Then
                mySQL = mySQL & "Buytype='2', "
            ElseIf ComboBuytype.SelectedIndex = 2 Then
                mySQL = mySQL & "Buytype='3', "
            ElseIf ComboBuytype.SelectedIndex = 3 Then
                mySQL = mySQL & "Buytype='4', "
            End If

            mySQL = mySQL & "Sendday='" & CheckDate(CDate(TxtSendday.Text)) & "', "
            If ComboTaxtype.SelectedIndex = 0 Then
                mySQL = mySQL & "Taxtype='1', "
            ElseIf ComboTaxtype.SelectedIndex = 1 Then
                mySQL = mySQL & "Taxtype='2', "
            ElseIf ComboTaxtype.SelectedIndex = 2 Then
                mySQL = mySQL & "Taxtype='3', "
            End If

            mySQL = mySQL & "Taxrate=" & TxtTaxrate.Value & ", "
            mySQL = mySQL & "Totalamount=" & TxtTotalamount.Value & ", "
            mySQL = mySQL & "Totalreducepercent=" & TxtTotalreducepercent.Value & ","
            mySQL = mySQL & "Totalreducemoney=" & TxtTotalreducemoney.Value & ", "
            mySQL = mySQL & "Refdeposit='" & QuoteText(TxtRefdeposit.Text) & "', "
            mySQL = mySQL & "Totaldeposit=" & TxtTotaldeposit.Value & ", "
            mySQL = mySQL & "Totalall=" & TxtTotalall.Value & ","
            mySQL = mySQL & "Totaltrade=" & TxtTotaltrade.Value & ","
            mySQL = mySQL & "Totaltax=" & TxtTotaltax.Value & ","
            mySQL = mySQL & "Totalremain=" & TxtTotalremain.Value & ", "
            mySQL = mySQL & "Totalnovat=" & TxtTotalnovat.Value & ","
            mySQL = mySQL & "Comments='" & QuoteText(TxtComments.Text) & "', "
            mySQL = mySQL & "Usercode='" & myUserCode & "',"
            mySQL = mySQL & "Aptaxid='" & QuoteText(TxtAptaxid.Text) & "',"
            mySQL = mySQL & "Apbranchcode='" & QuoteText(Trim(TxtApbranchcode.Text)) & "' "
            mySQL = mySQL & "Where Docno='" & QuoteText(TxtDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            'End Save

            'Save Detail
            'Part 1 Del record in podetail
            mySQL = "Delete From Podetail "
            mySQL = mySQL & "Where Docno='" & QuoteText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridView.MoveFirst()

            For myGridrow = 0 To GridView.RowCount - 1 Step 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    mySQL = "Insert Into Podetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,Costtype,Stminus,SNtype,"
                    mySQL = mySQL & "Quan,Stquan,Cost,Sumcost,Reduceitempercent,Reduceitemmoney,Amount,Buyacc,Vatcalc)"
                    mySQL = mySQL & " Values ('" & QuoteText(TxtDocno.Text) & "',"
                    mySQL = mySQL & "" & myGridrow + 1 & ","
                    mySQL = mySQL & "" & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "'" & ","
                    mySQL = mySQL & "" & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stdes")) & "'" & ","
                    mySQL = mySQL & "" & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stgroupcode")) & "'" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Stitem") & "'" & ","
                    mySQL = mySQL & "" & "'" & QuoteText(GridView.GetFocusedRowCellValue("Usecount")) & "'" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Stcut") & "'" & ","
                    mySQL = mySQL & "" & "'" & QuoteText(GridView.GetFocusedRowCellValue("Locationcode")) & "'" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Cuttype") & "'" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Costtype") & "'" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Stminus") & "'" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("SNtype") & "'" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & "" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Buyacc") & "'" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Vatcalc") & "'" & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            EdititemFHD()
            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()

            'Clear Text
            If myClearText = "Y" Then
                ClearText()
            End If
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

End Class
