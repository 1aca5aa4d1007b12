' Saves a cash receipt for a sale in one database transaction on Access, SQL Server or MySQL,
' chosen by myDatabasetype. If the form has no tax document number, AddData takes the next one
' from the branch's Docno row and writes it to Salehead along with the received and change
' amounts. It then makes sure a Cashhead row exists for the form name and document number,
' refreshes that row, and adds a Cashdetail row. AddParam puts most values onto the shared myCmd
' as parameters and returns the placeholder to splice into the SQL, so every statement clears the
' parameters first. After commit the cash drawer may open and the bill may print.
Imports System.IO.Ports

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Imports Infragistics.Win.UltraWinEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

Imports System.Math
Imports System.Drawing.Printing


Partial Public Class Frm_receivecashmoney
    Inherits System.Windows.Forms.Form

    Private Sub AddData()
        '==========================================================================
        Select Case myDatabasetype
            ' The connection and command are built again on every call to match myDatabasetype. A
            ' value outside 0 to 2 leaves myConn and myCmd as they were.
            Case 0 '//-- Microsoft Access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 '//-- MS SQL Server
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 '//-- Consider mySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        '===============================================================

        GridView.UpdateTotalSummary()

        ' UpdateTotalSummary just above recalculates the grid footer, so this reads the current
        ' sum of the Cashmoney column and not a stale one.
        Dim vTotalcash As Decimal = Cashmoney.SummaryItem.SummaryValue
        Dim vSql As String = ""

        Dim myDr As OleDbDataReader
        Dim myTraAccess As OleDbTransaction
        Dim myDrSQL As SqlDataReader
        Dim myTraSQL As SqlTransaction
        Dim myDrMySQL As MySqlDataReader
        Dim myTraMySQL As MySqlTransaction
        Dim myChk As Boolean
        Dim vRunno As Integer
        Dim vTaxslipno As Integer
        ' This is the label text before any number is drawn, kept so the Catch block can put it
        ' back.
        Dim vTaxdoc As String = LabelTaxdoc.Text

        Try

            '//--Open connection
            With myConn
                ' An open connection is closed first because ConnectionString can only be set on a
                ' closed connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '//-- Begin Transaction
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '//-- Update Running Document no --> Docno
            If Trim(LabelTaxdoc.Text).Length = 0 Then
                ' AddParam appends to myCmd.Parameters, so parameters left over from the previous
                ' statement must be cleared or they would be sent with this one.
                myCmd.Parameters.Clear()
                ' Locks the branch row first, so only one save at a time reads and bumps the run.
                vSql = "Update Docno Set Tempdocrun=Tempdocrun, Taxslipdocrun=Taxslipdocrun Where BranchNo = " & AddParam("BranchNo", myBranchNo)
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = vSql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                myCmd.Parameters.Clear()
                vSql = "Select * From Docno Where BranchNo = " & AddParam("BranchNo", myBranchNo)
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = vSql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader()
                End With
                ' Only the first Docno row for the branch is read. With no row, no counter moves
                ' and Salehead gets an empty Taxdoc.
                mySqldr.Read()
                If mySqldr.HasRows = True Then

                    ' Tax type "3" draws from the Tempdoc columns. Any other type draws from the
                    ' Taxslip columns below.
                    If LabelTaxtype.Text = "3" Then
                        If myWorkBranch = "Y" Then
                            If myRunsametaxdoc = "Y" Then
                                ' The number is built from the prefix, a branch part and RunDigit
                                ' of the next run. For example, prefix "TS" with Tempdocrun 41
                                ' gives "TS00-" plus RunDigit(42) here, "TS03-" plus RunDigit(42)
                                ' for branch "03" on the next line, and "TS" plus RunDigit(42)
                                ' when myWorkBranch is not "Y".
                                LabelTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & "00-" & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                            Else
                                LabelTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                            End If
                        Else
                            LabelTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                        End If

                        ' The counter is read and raised inside the open transaction, so a
                        ' rollback leaves it unchanged. The rollback also gives the label back
                        ' its text from before, so a retry numbers and raises the counter again.
                        vRunno = mySqldr.Item("Tempdocrun")
                        vRunno = vRunno + 1

                        ' The reader is closed before the update so that no reader is still open
                        ' on this connection when the next command runs.
                        mySqldr.Close()

                        myCmd.Parameters.Clear()
                        ' When myRunsametaxdoc is "Y" the update has no Where clause, so every
                        ' Docno row gets the new Tempdocrun, not only this branch's row.
                        If myRunsametaxdoc = "Y" Then
                            vSql = "Update Docno Set Tempdocrun=" & vRunno & ""
                        Else
                            vSql = "Update Docno Set Tempdocrun=" & vRunno & " Where BranchNo = " & AddParam("BranchNo", myBranchNo)
                        End If
                        '//-----------
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = vSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    Else

                        ' These are the same steps as the Tempdoc case, applied to the Taxslip
                        ' prefix and counter.
                        If myWorkBranch = "Y" Then
                            If myRunsametaxdoc = "Y" Then
                                LabelTaxdoc.Text = Trim(mySqldr.Item("Taxslipdocref")) & "00-" & RunDigit(mySqldr.Item("Taxslipdocrun") + 1)
                            Else
                                LabelTaxdoc.Text = Trim(mySqldr.Item("Taxslipdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Taxslipdocrun") + 1)
                            End If
                        Else
                            LabelTaxdoc.Text = Trim(mySqldr.Item("Taxslipdocref")) & RunDigit(mySqldr.Item("Taxslipdocrun") + 1)
                        End If

                        vTaxslipno = mySqldr.Item("Taxslipdocrun")
                        vTaxslipno = vTaxslipno + 1

                        mySqldr.Close()

                        myCmd.Parameters.Clear()
                        ' With "Y", Taxslipdocrun is likewise set on every Docno row.
                        If myRunsametaxdoc = "Y" Then
                            vSql = "Update Docno Set Taxslipdocrun=" & vTaxslipno & ""
                        Else
                            vSql = "Update Docno Set Taxslipdocrun=" & vTaxslipno & " Where BranchNo = " & AddParam("BranchNo", myBranchNo)
                        End If
                        '//-----------
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = vSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If

                End If
                ' Both counter cases have already closed the reader; this call covers the case
                ' where the branch row was missing.
                mySqldr.Close()
            End If
            '//-----------------------------------------------------------------------------------------------------
            '//-- Checking Cashhead ว่ามีการบันทึกไปแล้วหรือยัง
            myChk = False
            myCmd.Parameters.Clear()
            ' A Cashhead row is matched by form name and document number. A found row means this
            ' receipt was saved before, so the insert below is skipped.
            vSql = "Select * From Cashhead Where Srcdoc=" & AddParam("Srcdoc", myFormName) & " And Refdoc=" & AddParam("Refdoc", LabelDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then myChk = True
            mySqldr.Close()

            If myChk = False Then
                vSql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                vSql = vSql & " Comments,Personcode,Personname,Usercode,BranchNo) "
                myCmd.Parameters.Clear()
                vSql = vSql & "Values (" & AddParam("Srcdoc", myFormName) & ","
                vSql = vSql & AddParam("Srcdes", "POS " & myMachineNo) & ","
                vSql = vSql & AddParam("Refdoc", LabelDocno.Text) & ","
                ' The literal Cashstatus '1' and the empty Comments value add no parameter, so
                ' they do not shift the order of the "?" placeholders used for Access.
                vSql = vSql & "'1',"
                vSql = vSql & AddParam("Transday", CheckDate(myTransday)) & ","
                vSql = vSql & AddParam("Roundcode", myRoundcode) & ","
                vSql = vSql & AddParam("Machineno", myMachineNo) & ","
                vSql = vSql & AddParam("Totalcashmoney", vTotalcash) & ","
                vSql = vSql & "'',"
                vSql = vSql & AddParam("Personcode", LabelPersoncode.Text) & ","
                vSql = vSql & AddParam("Personname", LabelPersonname.Text) & ","
                vSql = vSql & AddParam("Usercode", myUserCode) & ","
                vSql = vSql & AddParam("BranchNo", myBranchNo) & ")"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = vSql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
            '//-----------------------------------------------------------------------------------------------------


            '//-Save Data  --> Salehead
            myCmd.Parameters.Clear()
            ' CDec throws on non-numeric text in either box, which sends control to the Catch
            ' block and rolls back the number and header written so far.
            vSql = "Update Salehead Set Taxdoc = " & AddParam("Taxdoc", LabelTaxdoc.Text) & ",Recvmoney=" & AddParam("Recvmoney", CDec(TxtRecvmoney.Text)) & ","
            vSql = vSql & "Changemoney=" & AddParam("Changemoney", CDec(TxtChangemoney.Text)) & " Where Docno=" & AddParam("Docno", LabelDocno.Text)
            '//-----------
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            '//------ Update Data --> Cashhead
            myCmd.Parameters.Clear()
            ' This runs whether the header was just inserted or already existed, so a repeat save
            ' brings the header fields up to date. Cashstatus, Comments and BranchNo are left
            ' untouched.
            vSql = "Update Cashhead Set "
            vSql = vSql & "Transday=" & AddParam("Transday", CheckDate(myTransday)) & ","
            vSql = vSql & "Roundcode=" & AddParam("Roundcode", myRoundcode) & ","
            vSql = vSql & "Machineno=" & AddParam("Machineno", myMachineNo) & ","
            vSql = vSql & "Totalcashmoney=" & AddParam("Totalcashmoney", vTotalcash) & ","
            vSql = vSql & "Personcode=" & AddParam("Personcode", LabelPersoncode.Text) & ","
            vSql = vSql & "Personname=" & AddParam("Personname", LabelPersonname.Text) & ","
            vSql = vSql & "Usercode=" & AddParam("Usercode", myUserCode) & " "
            vSql = vSql & "Where Srcdoc=" & AddParam("Srcdoc", myFormName) & " And Refdoc=" & AddParam("Refdoc", LabelDocno.Text) & " "
            '//-----------
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            '//-----------------------------------------------------------------------------------------
            vSql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
            myCmd.Parameters.Clear()
            vSql = vSql & "Values (" & AddParam("Srcdoc", myFormName) & ","
            vSql = vSql & AddParam("Refdoc", LabelDocno.Text) & ","
            ' Only the grid's focused row is written, so each call adds one Cashdetail row with
            ' that row's values.
            vSql &= AddParam("Item", GridView.GetFocusedRowCellValue("Item")) & ","
            vSql &= AddParam("Paytype", GridView.GetFocusedRowCellValue("Paytype")) & ","
            vSql &= AddParam("Part", GridView.GetFocusedRowCellValue("Part")) & ","
            vSql &= AddParam("Accnumber", GridView.GetFocusedRowCellValue("Accnumber")) & ","
            vSql = vSql & AddParam("Accdays", CheckDate(GridView.GetFocusedRowCellValue("Accdays"))) & ","
            vSql &= AddParam("Cashmoney", GridView.GetFocusedRowCellValue("Cashmoney")) & ","
            vSql &= AddParam("Acccode", GridView.GetFocusedRowCellValue("Acccode")) & ")"
            '//-----------
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' All statements from the counter bump through the detail insert become permanent
            ' together here.
            myTr.Commit()

            '//-----------------------------------------------------
            myConn.Close()

            '//--------------------------------------------------------------
            If mChkOpencashdrawer = True Then
                ' The drawer opens, and the bill prints when myPOSPrintnow is "Y", only after a
                ' successful commit and only while mChkOpencashdrawer is set.
                OpenCashdrawer()
                If myPOSPrintnow = "Y" Then PrintBilling()
                ' Clearing the flag means a later call does not open the drawer again unless the
                ' flag is set once more.
                mChkOpencashdrawer = False
            End If

        Catch ex As Exception

            ' The error is shown first, then the rollback is tried.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            '//-----------
            Try
                ' If Rollback itself throws, the empty Catch swallows it and the next line, which
                ' restores the label, is skipped.
                myTr.Rollback()
                ' The counter was not raised, so the number given above is not kept either.
                LabelTaxdoc.Text = vTaxdoc
            Catch
            End Try

        Finally
            ' This runs after the Close in the success path as well. A second Close on an ADO.NET
            ' connection has no effect.
            myConn.Close()
        End Try


    End Sub

    Private Function AddParam(ByVal vName As String, ByVal vValue As Object) As String
        Dim vPrm As IDbDataParameter = myCmd.CreateParameter()
        vPrm.ParameterName = "@" & vName
        ' Nothing is sent as DBNull.Value, because a parameter whose Value is Nothing is not
        ' passed as a database null.
        vPrm.Value = If(vValue Is Nothing, DBNull.Value, vValue)
        myCmd.Parameters.Add(vPrm)
        ' OleDb binds "?" placeholders by position, so for Access the order of AddParam calls must
        ' match the order in which the placeholders appear in the SQL text.
        If myDatabasetype = 0 Then Return "?"
        Return "@" & vName
    End Function

End Class
