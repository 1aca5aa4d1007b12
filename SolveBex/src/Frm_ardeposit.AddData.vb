' Saves a new customer deposit document in one database transaction, after checking the grid, the
' total and the document number and asking the user to confirm. It creates a provider-specific
' connection and command (Access, SQL Server or MySQL), can reserve the next running document
' number, and rejects a number already in Ardeposithead. It then writes the header, the grid's
' deposit rows, the matching cash/bank rows from myDsCash and a log entry, and commits. The module
' fields myConn, myCmd, myTr and mySqldr are shared by every step, so each command runs on the
' same connection and transaction. Any exception shows the error and rolls back, and the Finally
' block always resets the form title and closes the connection.
Imports System
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data
Imports DevExpress.Utils


Partial Public Class Frm_ardeposit

    ''' <summary>
    ''' Creates the parameter from the current command, so it is the right parameter type for
    ''' whichever provider myCmd belongs to. Parameters are appended in call order, and OleDb binds
    ''' them by position, so the calls must follow the placeholder order in the SQL text.
    ''' </summary>
    Private Sub AddParamValue(ByVal pName As String, ByVal pValue As Object)
        Dim myParam As Object = myCmd.CreateParameter()
        myParam.ParameterName = pName
        myParam.Value = pValue
        myCmd.Parameters.Add(myParam)
    End Sub

    Private Sub AddData()

        ' A value of "N" blocks adding; any other value lets the save go on.
        If mCanadd = "N" Then
            Exit Sub
        End If

        ' An empty grid gets the same warning as a zero total below.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '--------------------- Save And Update Transaction ----------------------
        GridView.MoveLast()
        ' Shifting focus to the last row and back leaves the first row focused before the totals
        ' are recomputed.
        GridView.MoveFirst()
        UpdateSummary()
        ' UpdateSummary fills TxtTotaldeposit, so a grid whose deposits add up to 0 is refused
        ' even if it has rows.
        If TxtTotaldeposit.Value = 0 Then
            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The number must be non-blank here even when running numbering replaces it later in the
        ' transaction.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '----------------------------------------------------------------------------------------------
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 0 selects OleDb, 1 selects SqlClient and 2 selects MySql. The new objects go into module
        ' fields so the log routines and AddParamValue use them too. For any other value, whatever
        ' objects were there before stay in place.
        Select Case myModule.myDatabasetype
            Case Is = 0  'Access
                myModule.myConn = New OleDbConnection
                myModule.myCmd = New OleDbCommand
                Dim myDbType As New OleDb.OleDbType
                myModule.myDbType = myDbType
            Case Is = 1  'SQLServer
                myModule.myConn = New SqlConnection
                myModule.myCmd = New SqlCommand
                Dim myDbType As New SqlDbType
                myModule.myDbType = myDbType
            Case Is = 2  'MySQL
                myModule.myConn = New MySqlConnection
                myModule.myCmd = New MySqlCommand
                myModule.myDbType = New MySqlDbType
        End Select

        Dim mySQL As String = ""

        Try
            With myConn
                ' ConnectionString can't be changed on an open connection, so the connection is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '-------------------------- Declare Transaction Add Data -------------------------
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' A number is generated only when both flags are "Y". mChkrundoc is set back to "N"
            ' after a successful save.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    Dim iRefno As Integer
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    mySQL = "Update Docno Set Ardepositdocrun=Ardepositdocrun Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        ' The name "@BranchNo" is given for both placeholder styles; OleDb's "?"
                        ' takes it by position.
                        AddParamValue("@BranchNo", myBranchNo)
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                    ' This read happens after the locking update, so the run value it reads is the
                    ' one this transaction will raise.
                    mySQL = "Select * From Docno Where BranchNo = '" & myBranchNo & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    ' If the branch has no Docno row, the typed number is kept and no run is
                    ' increased.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' With prefix "DP", branch "01" and run 41, the work-branch form is
                            ' "DP" & "01" & "-" & RunDigit(42). Without the branch the result is
                            ' "DP" & RunDigit(42).
                            TxtDocno.Text = Trim(mySqldr("Ardepositdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr("Ardepositdocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr("Ardepositdocref")) & RunDigit(mySqldr("Ardepositdocrun") + 1)
                        End If
                        iRefno = mySqldr("Ardepositdocrun")
                        iRefno = iRefno + 1
                        ' The reader must be closed before another command runs on the same
                        ' connection, so the run is copied into iRefno first.
                        mySqldr.Close()
                        mySQL = "Update Docno Set "
                        ' Stores the run plus one (41 becomes 42), matching the number just placed
                        ' in TxtDocno.
                        mySQL = mySQL & "Ardepositdocrun=" & iRefno & ""
                        mySQL = mySQL & " Where BranchNo = '" & myBranchNo & "'"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' Closes the reader on the path where no Docno row was found.
                    mySqldr.Close()
                End If
            End If

            ' Checks the final number, whether it was typed or generated.
            mySQL = "Select * From  Ardeposithead Where Docno=@Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddParamValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myCmd.Parameters.Clear()
                myConn.Close()
                ' Exit Sub still runs the Finally block, which resets the form title.
                Exit Sub
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()

            AddCash()  'Add Data Cash

            ' The date, the total, the user and the branch are written into the SQL text. The
            ' other values are passed as parameters.
            mySQL = "Insert Into Ardeposithead (Docno,Days,Times,Arcode,Artitle,Arname,Araddr1,Araddr2,Aremail,"
            mySQL = mySQL & "Artel,Arfax,Totaldeposit,Comments,Usercode,BranchNo) "
            mySQL = mySQL & " Values( @Docno, "
            mySQL = mySQL & "'" & CheckDate(TxtDays.DateTime) & "', "
            mySQL = mySQL & "@Times, "
            mySQL = mySQL & "@Arcode, "
            mySQL = mySQL & "@Artitle, "
            mySQL = mySQL & "@Arname, "
            mySQL = mySQL & "@Araddr1, "
            mySQL = mySQL & "@Araddr2, "
            mySQL = mySQL & "@Aremail, "
            mySQL = mySQL & "@Artel, "
            mySQL = mySQL & "@Arfax, "
            ' This is the total UpdateSummary computed before confirmation.
            mySQL = mySQL & "" & TxtTotaldeposit.Value & ", "
            mySQL = mySQL & "@Comments, "
            mySQL = mySQL & "'" & myUserCode & "',"
            mySQL = mySQL & "'" & myBranchNo & "') "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' These calls follow the placeholder order in the statement, which OleDb needs.
                AddParamValue("@Docno", TxtDocno.Text)
                AddParamValue("@Times", TxtTimes.Text)
                AddParamValue("@Arcode", TxtArcode.Text)
                AddParamValue("@Artitle", TxtArtitle.Text)
                AddParamValue("@Arname", TxtArname.Text)
                AddParamValue("@Araddr1", TxtAraddr1.Text)
                AddParamValue("@Araddr2", TxtAraddr2.Text)
                AddParamValue("@Aremail", TxtAremail.Text)
                AddParamValue("@Artel", TxtArtel.Text)
                AddParamValue("@Arfax", TxtArfax.Text)
                AddParamValue("@Comments", TxtComments.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            '------------------- Add Data TransactionDetail ----------------------
            GridView.MoveFirst()
            ' The loop reads the focused row, not row mI. MoveFirst before the loop and MoveNext
            ' at the end keep the two in step.
            For mI As Integer = 0 To GridView.RowCount - 1
                ' Only positive deposits are stored. Item is the grid position plus one, so
                ' deposits of 100, 0 and 50 become items 1 and 3.
                If GridView.GetFocusedRowCellValue("Deposit") > 0 Then
                    mySQL = "Insert Into Ardepositdetail(Docno,Item,Part,Deposit)"
                    mySQL = mySQL & " Values (@Docno,"
                    mySQL = mySQL & "" & mI + 1 & ","
                    mySQL = mySQL & "@Part,"
                    ' SqlNumber writes a blank cell as 0.
                    mySQL = mySQL & "" & SqlNumber(GridView.GetFocusedRowCellValue("Deposit")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        AddParamValue("@Docno", TxtDocno.Text)
                        ' Appending "" turns a null cell into an empty string.
                        AddParamValue("@Part", GridView.GetFocusedRowCellValue("Part") & "")
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                End If
                GridView.MoveNext()
            Next

            '------------------- Saving Cash Bank-------------------------
            GridView.MoveFirst()
            ' bCashhead makes sure only one Cashhead row is written per save. That row, including
            ' Totalcashmoney, comes from the first matching View_cash row; later matches add only
            ' Cashdetail rows.
            Dim bCashhead As Boolean = False
            For i As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                ' Only cash rows whose Refdoc equals the saved document number are written.
                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(i)("Refdoc") Then
                    '-----------------------------------------------------
                    If Not bCashhead Then
                        bCashhead = True
                        mySQL = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                        mySQL = mySQL & " Comments,Personcode,Personname,Usercode,BranchNo) "
                        mySQL = mySQL & "Values ('" & Me.Name & "',"
                        mySQL = mySQL & "'" & ShowFormText(Me.Text) & "',"
                        mySQL = mySQL & "@Docno,"
                        mySQL = mySQL & "'1',"
                        mySQL = mySQL & "'" & CheckDate(TxtDays.DateTime) & "',"
                        mySQL = mySQL & "'" & myRoundcode & "',"
                        mySQL = mySQL & "'" & myMachineNo & "',"
                        mySQL = mySQL & "" & myDsCash.Tables("View_cash").Rows(i)("Totalcashmoney") & ","
                        mySQL = mySQL & "@Comments,"
                        mySQL = mySQL & "@Personcode,"
                        mySQL = mySQL & "@Personname,"
                        mySQL = mySQL & "'" & myUserCode & "',"
                        mySQL = mySQL & "'" & myBranchNo & "')"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            AddParamValue("@Docno", TxtDocno.Text)
                            AddParamValue("@Comments", myDsCash.Tables("View_cash").Rows(i)("Comments") & "")
                            AddParamValue("@Personcode", myDsCash.Tables("View_cash").Rows(i)("Personcode") & "")
                            AddParamValue("@Personname", myDsCash.Tables("View_cash").Rows(i)("Personname") & "")
                            .ExecuteNonQuery()
                            .Parameters.Clear()
                        End With
                    End If
                    '-------------------------- 2 -----------------------------------------
                    mySQL = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                    mySQL = mySQL & "Values ('" & Me.Name & "',"
                    mySQL = mySQL & "@Docno,"
                    ' The item number comes from the cash row itself, not from the loop index.
                    mySQL = mySQL & "" & myDsCash.Tables("View_cash").Rows(i)("Item") & ","
                    mySQL = mySQL & "@Paytype,"
                    mySQL = mySQL & "@Part,"
                    mySQL = mySQL & "@Accnumber,"
                    ' Accdays goes through CDate so CheckDate gets a Date.
                    mySQL = mySQL & "'" & CheckDate(CDate(myDsCash.Tables("View_cash").Rows(i)("Accdays"))) & "',"
                    mySQL = mySQL & "" & myDsCash.Tables("View_cash").Rows(i)("Cashmoney") & ","
                    mySQL = mySQL & "@Acccode)"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        AddParamValue("@Docno", TxtDocno.Text)
                        AddParamValue("@Paytype", myDsCash.Tables("View_cash").Rows(i)("Paytype") & "")
                        AddParamValue("@Part", myDsCash.Tables("View_cash").Rows(i)("Part") & "")
                        AddParamValue("@Accnumber", myDsCash.Tables("View_cash").Rows(i)("Accnumber") & "")
                        AddParamValue("@Acccode", myDsCash.Tables("View_cash").Rows(i)("Acccode") & "")
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                End If
            Next

            ' The log is written with action "A" on the same connection, command and transaction,
            ' so it commits or rolls back with the document.
            Select Case myModule.myDatabasetype
                Case Is = 0 'Access 
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myModule.myConn, myModule.myCmd, myModule.myTr)
                Case Is = 1  'SQL Server
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myModule.myConn, myModule.myCmd, myModule.myTr)
                Case Is = 2  'MySQL
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myModule.myConn, myModule.myCmd, myModule.myTr)
            End Select

            AdditemFHD() '--------- Add Item Favorite
            ' The commit is reached only after the log and AdditemFHD return without error. An
            ' exception from either one rolls back every write above.
            myTr.Commit()   'Commit Tranction
            myConn.Close()  ' Close Conntion
            GridView.MoveFirst()
            ' The form is cleared only when myClearText is "Y"; otherwise the saved values stay on
            ' screen.
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The rollback has its own Try, so a failing rollback can't raise a second exception
            ' from the handler.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally also runs on the early Exit Sub inside the Try. Closing a connection that is
            ' already closed is allowed, so the earlier Close calls do no harm.
            Me.Text = myModule.SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Turns a cell value into text for the SQL string. Nothing or an empty value becomes "0", and
    ''' 12.5 becomes its string form.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        Return "" & value
    End Function
End Class
