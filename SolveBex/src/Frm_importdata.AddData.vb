' Imports the rows shown in the form's grid views into one database, in a single transaction, for
' whichever of three groups (ST, AR, AP) are ticked. AddData opens a connection for the provider
' chosen by myDatabasetype and walks each grid row by row. For nine of the thirteen tables it
' first selects by key and skips rows that already exist. Duplicates and failures go into an
' in-memory Errorlogs table, which is written to TransferLog.txt. AddParam and PrepareCommand work
' as a pair: AddParam stores each value and returns its placeholder, and PrepareCommand turns the
' stored list into command parameters in the same order.
Imports System.IO
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_importdata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import. It makes three guard checks, sets up the connection and the log
    ''' table, and starts one transaction. It then runs the ST loops (Stcodemain, Stcodecount,
    ''' Stgroupcode, Locationcode), the AR loops (Arcode, Arcontact, Argroupcode, Armember, Arphone)
    ''' and the AP loops (Apcode, Apcontact, Apgroupcode, Apphone), in that fixed order. Each row
    ''' has its own Try, so a failing row is logged as ERR and the loop moves on. Only failures
    ''' outside those row blocks reach the outer Catch and roll everything back.
    ''' </summary>
    Private Sub AddData()

        ' At least one of the three group check boxes must be ticked. With none ticked, the method
        ' warns with mSelectMsg and returns before any connection object is created. The same
        ' three boxes later decide which grids are counted for the progress bar and which loops
        ' run.
        If ChbAp.Checked = False And ChbAr.Checked = False And ChbSt.Checked = False Then
            MessageBox.Show(mSelectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' TxtSelectcode must hold at least one character. Only its length is tested; its text is
        ' not read anywhere else in this method, so any non-empty content lets the import
        ' continue.
        If TxtSelectcode.TextLength = 0 Then
            MessageBox.Show(mSelectdataMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' This is the last chance to cancel. Answering No returns before any connection or
        ' transaction exists, so nothing has to be undone.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If


        ' myDatabasetype picks the provider: 0 is OleDb, 1 is SqlClient and 2 is the MySQL client.
        ' Any other value matches no Case and leaves myConn and myCmd as they were. The same
        ' three-way choice is repeated for the adapter below, in AddParam and in PrepareCommand,
        ' so a new provider has to be added in all four places.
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

        ' mLogSqlStr holds every SQL text the method runs: first the log-table query, then each
        ' per-row select and insert. Each statement starts with a plain assignment, so nothing
        ' carries over from one row to the next.
        Dim mLogSqlStr As String = ""
        ' mCode is set only from Stcodemain rows, just before their insert is built. The outer
        ' error message therefore shows the last stock code reached there, or an empty string when
        ' the failure happened before or outside that loop.
        Dim mCode As String = ""

        ' mAddC counts logged problems across all tables. Every DUP or ERR row added to Errorlogs
        ' raises it by one, and it is never reset during a run. The cap test at the top of every
        ' row compares it with mNoRow.
        Dim mAddC As Integer = 0
        ' mError decides the final message. It becomes True on every ERR entry and on every DUP
        ' except a duplicate Locationcode whose stored code is "00". Such a duplicate is logged
        ' without switching the run to the error message.
        Dim mError As Boolean = False
        ' mNoRow caps the number of logged problems. With 51, rows keep being processed while 0 to
        ' 50 problems are logged. Once the 51st is logged, the next row of any table takes the
        ' Else branch, which writes the log, commits and leaves. Example: after 50 duplicates the
        ' next row is also a duplicate, so mAddC becomes 51 and the row after that stops the
        ' import.
        Dim mNoRow As Integer = 51

        ' Errors not covered by a per-row Try land in the outer Catch, which rolls back. These
        ' include opening the connection, filling the log table, starting the transaction, writing
        ' the log file and committing. The Finally always closes myConn, including after each Exit
        ' Sub inside this Try.
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' The connection is closed before the assignment because ConnectionString cannot
                ' be changed while a connection is open. Open below then always starts from a
                ' closed state. The opened connection is shared by every command in the method and
                ' has to stay open until the commit.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'Errorlogs
            mLogSqlStr = "Select Stcode As Types , Stcode As Logrow , Stcode As Codes , Stdes As Details , Stcode As Errors From Stcodemain "
            ' The Errorlogs table takes its schema from this query: five columns aliased from
            ' Stcodemain. Types, Logrow, Codes and Errors all come from Stcode and Details from
            ' Stdes, so each log column has the data type of its source column. The Where clause
            ' compares Stcode with a fixed text. Any rows that match are loaded into Errorlogs and
            ' written out with the logged problems.
            mLogSqlStr = mLogSqlStr & " Where Stcode='XXXXBLANKXXXX'"

            ' The adapter is created for the same provider as the connection. Its select runs
            ' outside any transaction, because BeginTransaction is called only after the Fill.
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mLogSqlStr, myConn)}
                Case 1 : myAdapter = New SqlDataAdapter With {.SelectCommand = New SqlCommand(mLogSqlStr, myConn)}
                Case 2 : myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(mLogSqlStr, myConn)}
            End Select

            ' mLogDS exists only for this call, so each run starts with a fresh log holding
            ' nothing but what the schema query returned.
            Dim mLogDS As New DataSet
            ' Fill creates the Errorlogs table inside mLogDS from the query's column layout. Every
            ' later NewRow call depends on this table existing with exactly these five column
            ' names.
            myAdapter.Fill(mLogDS, "Errorlogs")

            'Start Transaction
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' mNoRec is the progress total: the sum of RowCount over every grid in each ticked
            ' group. Example: with ST ticked and its four grids holding 10, 12, 3 and 2 rows, the
            ' maximum is 27. Each processed row adds one, so the bar reaches the end exactly when
            ' all selected rows are done. The transaction started just above uses ReadCommitted
            ' isolation, and every select and insert below is bound to it.
            Dim mNoRec As Integer = 0
            ' AP contributes four grids: codes, contacts, group codes and phones.
            If ChbAp.Checked = True Then
                mNoRec = mNoRec + GridViewApcode.RowCount _
                                + GridViewApcontact.RowCount _
                                + GridViewApgroupcode.RowCount _
                                + GridViewApphone.RowCount
            End If

            ' AR contributes five grids. Armember has no AP counterpart.
            If ChbAr.Checked = True Then
                mNoRec = mNoRec + GridViewArcode.RowCount _
                                + GridViewArcontact.RowCount _
                                + GridViewArgroupcode.RowCount _
                                + GridViewArmember.RowCount _
                                + GridViewArphone.RowCount
            End If

            ' ST contributes four grids, including GridViewLocationcode, which is imported during
            ' the ST pass.
            If ChbSt.Checked = True Then
                mNoRec = mNoRec + GridViewStcodemain.RowCount _
                                + GridViewStcodecount.RowCount _
                                + GridViewStgroupcode.RowCount _
                                + GridViewLocationcode.RowCount
            End If

            ProgressBar.Minimum = 0
            ' Maximum must be set before the loops add to Value, because a ProgressBar rejects a
            ' Value above its Maximum. Resetting Value to Minimum means a second run starts the
            ' bar from empty.
            ProgressBar.Maximum = mNoRec
            ProgressBar.Value = ProgressBar.Minimum

            '///// start to import stcode ////////
            If ChbSt.Checked = True Then
                ' The date text is converted with the current culture's rules when the variable is
                ' initialised. The same value goes through CheckDate into Stdayprocess for every
                ' Stcodemain row inserted.
                Dim mDate As Date = "01/01/2550"
                ' Stcodemain rows. Duplicates are found by Stcode alone and logged with type ST,
                ' with the Stdes text as details.
                For i As Integer = 0 To GridViewStcodemain.RowCount - 1
                    Try
                        ' The cap check runs before any database work for the row, so once the cap
                        ' is hit no further select or insert is sent.
                        If mAddC < mNoRow Then
                            Dim mDupKey As Boolean = False
                            ' A fresh parameter list is made for each statement. AddParam appends
                            ' to it and PrepareCommand reads it, so values must be added in the
                            ' order their placeholders appear in the SQL text. Example: the first
                            ' call adds the Stcode value as element 0 and returns @p1 (or ? on
                            ' OleDb). PrepareCommand later names index 0 @p1.
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Select * From  Stcodemain Where Stcode = " & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stcode")))

                            ' PrepareCommand returns a new provider-specific command with its
                            ' parameters already attached, and the With block adds the text, the
                            ' connection and the shared transaction. SqlClient refuses to run a
                            ' command on a connection with a pending local transaction unless the
                            ' command's Transaction is set, so every command here gets myTr.
                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                ' The reader is kept in the form-level mySqldr. It has to be
                                ' closed before the insert below runs on the same connection,
                                ' since SqlClient by default allows only one open reader per
                                ' connection.
                                mySqldr = .ExecuteReader
                            End With

                            ' Read moves to the first row, if there is one. Its return value is
                            ' ignored; HasRows below already tells whether the select matched.
                            mySqldr.Read()

                            ' A match means the Stcode already exists. The row is logged as DUP,
                            ' counted toward the cap and flags mError. It is then skipped, never
                            ' updated.
                            If mySqldr.HasRows = True Then
                                Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                                myRow1("Types") = "ST"
                                ' Logrow holds the zero-based grid row index, so the first grid
                                ' row is logged as 0.
                                myRow1("Logrow") = i
                                myRow1("Codes") = GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stcode"))
                                myRow1("Details") = GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stdes"))
                                myRow1("Errors") = "DUP"

                                mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                                mDupKey = True
                                mAddC = mAddC + 1
                                mError = True
                            End If

                            ' The reader is closed on both the duplicate path and the new-row
                            ' path, before any insert is attempted.
                            mySqldr.Close()

                            If mDupKey = False Then
                                ' Captured before the insert; the outer Catch appends it to its
                                ' message.
                                mCode = GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stcode"))
                                mPar = New List(Of String)
                                ' The column list has twenty-four entries and the Values clause
                                ' supplies them in the same order. Stbarcode, Saleacc and Buyacc
                                ' receive an empty string literal, and Stdayprocess receives
                                ' CheckDate(mDate). None of these four comes from the grid.
                                mLogSqlStr = "Insert Into Stcodemain (Stcode,Stbarcode,Stdes,Stgroupcode,Minquan,Maxquan,Cuttype,Costtype,Stdcost,Stcount"
                                mLogSqlStr = mLogSqlStr & ",Locationmain,Expdate,Brandcode,Colorcode,Classcode,Stmodel,Stsize,SNtype,Stminus,Stcomments,Stdayprocess,"
                                mLogSqlStr = mLogSqlStr & "Saleacc,Buyacc,Vatcalc) "
                                mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stcode"))) & ","
                                ' Inline literals such as this '' do not call AddParam. They take
                                ' no parameter slot, so later placeholders stay numbered in step
                                ' with mPar.
                                mLogSqlStr = mLogSqlStr & "'',"
                                ' Stdes is trimmed before it is stored; the other text columns are
                                ' passed unchanged.
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, Trim(GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stdes")))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stgroupcode"))) & ","
                                ' Minquan falls back to the literal 0 when the cell is DBNull or
                                ' only whitespace. Trim relies on the cell value converting to
                                ' text. Example: a cell holding "  " trims to length 0 and the SQL
                                ' gets 0, while "5" becomes the next @p parameter with text 5.
                                If IsDBNull(GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Minquan"))) = False Then
                                    If Trim(GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Minquan"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Minquan"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                ' Maxquan uses the same DBNull-or-blank fallback to 0 as Minquan.
                                If IsDBNull(GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Maxquan"))) = False Then
                                    If Trim(GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Maxquan"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Maxquan"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                ' Cuttype and Costtype are always passed as parameters, with no
                                ' fallback for empty or DBNull cells.
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Cuttype"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Costtype"))) & ","
                                ' Stdcost is tested only for DBNull. A whitespace-only cell is
                                ' passed on as a parameter rather than replaced by 0, unlike
                                ' Minquan and Maxquan.
                                If IsDBNull(GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stdcost"))) = False Then
                                    mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stdcost"))) & ","
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stcount"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Locationmain"))) & ","
                                ' Expdate also falls back to the literal 0 when it is missing or
                                ' blank. A present value is passed as text, without going through
                                ' CheckDate.
                                If IsDBNull(GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Expdate"))) = False Then
                                    If Trim(GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Expdate"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Expdate"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                ' Brand, color, class, model, size, SN type, minus and comments
                                ' are all bound in column order with no fallback.
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Brandcode"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Colorcode"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Classcode"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stmodel"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stsize"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("SNtype"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stminus"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stcomments"))) & ","
                                ' The CheckDate result is quoted and put straight into the SQL
                                ' text instead of a parameter. Whatever text CheckDate returns
                                ' becomes part of the statement for every row.
                                mLogSqlStr = mLogSqlStr & "'" & CheckDate(mDate) & "',"
                                mLogSqlStr = mLogSqlStr & "'',"
                                mLogSqlStr = mLogSqlStr & "'',"
                                ' Vatcalc closes the Values list. mPar now holds one entry for
                                ' each AddParam call in this statement, and PrepareCommand below
                                ' numbers them from @p1 upward in that order.
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Vatcalc"))) & ")"

                                With PrepareCommand(mPar)
                                    .CommandType = CommandType.Text
                                    .CommandText = mLogSqlStr
                                    .Connection = myConn
                                    .Transaction = myTr
                                    ' A rejected insert throws into this row's Catch, which logs
                                    ' ERR and continues with the next row. Earlier inserts stay
                                    ' pending in the transaction.
                                    .ExecuteNonQuery()
                                End With
                            End If
                        Else
                            ' Cap reached. The error indicators are shown, mErrorMsg2 is
                            ' displayed, the log is written, and everything inserted so far is
                            ' committed before leaving. Rows not yet visited in this grid and in
                            ' all later grids are not imported.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            ' Every log write uses TransferLog.txt in the application's startup
                            ' folder. File.CreateText replaces any earlier file there.
                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            ' Each increment of mAddC is paired with a new log row, so reaching
                            ' the cap means the table already holds at least 51 rows. This test is
                            ' therefore true on this path.
                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        ' Each log row becomes one comma-separated line in the
                                        ' order Types, Logrow, Codes, Details, Errors, for example
                                        ' ST,3,A001,Widget,DUP. Fields are written as they are,
                                        ' without quoting.
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ' The bar is forced to its maximum even though rows remain, so the
                            ' display shows the run as finished.
                            ProgressBar.Value = ProgressBar.Maximum
                            ' Committing on this early exit keeps every row inserted before the
                            ' cap was reached.
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            mySqldr.Close()
                            myConn.Close()
                            ' Exit Sub still runs the outer Finally, so myConn.Close is called
                            ' again. Closing an already closed connection does nothing.
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Any exception from this row's select, reader, insert or cell conversions
                        ' becomes an ERR entry of type ST. It uses the same code and details
                        ' columns as a duplicate; the exception text itself is not kept.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "ST"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stcode"))
                        myRow1("Details") = GridViewStcodemain.GetRowCellValue(i, GridViewStcodemain.Columns("Stdes"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ' Progress advances once per grid row, whether the row was inserted, found as
                    ' a duplicate or failed.
                    ProgressBar.Value = ProgressBar.Value + 1
                Next i

                ' Stcodecount rows. The duplicate key is the pair Stcode and Stitem. Problems are
                ' logged with type SC and the Usecount value as details.
                For i As Integer = 0 To GridViewStcodecount.RowCount - 1
                    Try
                        If mAddC < mNoRow Then
                            Dim mDupKey As Boolean = False
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Select * From  Stcodecount Where Stcode = " & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Stcode"))) & " "
                            ' Both key values become parameters in the order Stcode, then Stitem,
                            ' matching their placeholders in the Where clause. With OleDb the two
                            ' ? marks are bound purely by that order.
                            mLogSqlStr = mLogSqlStr & " And Stitem = " & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Stitem"))) & " "

                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                ' The reader is opened inside the transaction, so the check sees
                                ' Stcodecount rows inserted earlier in this same run.
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()

                            ' An existing Stcode/Stitem pair is logged as DUP and the grid row is
                            ' skipped.
                            If mySqldr.HasRows = True Then
                                Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                                myRow1("Types") = "SC"
                                myRow1("Logrow") = i
                                myRow1("Codes") = GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Stcode"))
                                myRow1("Details") = GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Usecount"))
                                myRow1("Errors") = "DUP"

                                mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                                mDupKey = True
                                mAddC = mAddC + 1
                                mError = True
                            End If

                            ' Closed before the insert, which needs the same connection.
                            mySqldr.Close()

                            If mDupKey = False Then
                                mPar = New List(Of String)
                                ' Ten columns. Stcut and the five price columns fall back to the
                                ' literal 0 when their cell is DBNull or blank. Stcode, Stitem,
                                ' Usecount and Barcodeitem are always parameters.
                                mLogSqlStr = "Insert Into Stcodecount (Stcode,Stitem,Usecount,Stcut,PriceA,PriceB,PriceC,PriceD,PriceE,Barcodeitem)"
                                mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Stcode"))) & ","
                                mLogSqlStr = mLogSqlStr & " " & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Stitem"))) & " ,"
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Usecount"))) & ","
                                ' Example of the fallback: with Stcut DBNull and PriceA "120",
                                ' SqlClient gets ...,0,@p4,... because the literal 0 uses no slot.
                                ' PriceA takes the fourth parameter, after Stcode, Stitem and
                                ' Usecount.
                                If IsDBNull(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Stcut"))) = False Then
                                    If Trim(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Stcut"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Stcut"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                If IsDBNull(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceA"))) = False Then
                                    If Trim(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceA"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceA"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                If IsDBNull(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceB"))) = False Then
                                    If Trim(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceB"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceB"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                If IsDBNull(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceC"))) = False Then
                                    If Trim(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceC"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceC"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                If IsDBNull(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceD"))) = False Then
                                    If Trim(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceD"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceD"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                If IsDBNull(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceE"))) = False Then
                                    If Trim(GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceE"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("PriceE"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                ' Barcodeitem is the last value. The parameter count is now four
                                ' plus the number of Stcut and price cells that were present.
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Barcodeitem"))) & ")"
                                With PrepareCommand(mPar)
                                    .CommandType = CommandType.Text
                                    .CommandText = mLogSqlStr
                                    .Connection = myConn
                                    .Transaction = myTr
                                    ' A rejected insert throws into this row's Catch and becomes
                                    ' an SC ERR entry.
                                    .ExecuteNonQuery()
                                End With
                            End If
                        Else
                            ' The same cap exit as in the Stcodemain loop. Reaching it here means
                            ' no Stgroupcode, Locationcode, AR or AP rows are imported.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as SC with Usecount as details, the same layout as
                        ' duplicates.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "SC"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Stcode"))
                        myRow1("Details") = GridViewStcodecount.GetRowCellValue(i, GridViewStcodecount.Columns("Usecount"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i

                ' Stgroupcode rows. Duplicates are checked on Stgroupcode and logged as SG, with
                ' Stgroupdes as details.
                For i As Integer = 0 To GridViewStgroupcode.RowCount - 1
                    Try
                        If mAddC < mNoRow Then
                            Dim mDupKey As Boolean = False
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Select * From  Stgroupcode Where Stgroupcode = " & AddParam(mPar, GridViewStgroupcode.GetRowCellValue(i, GridViewStgroupcode.Columns("Stgroupcode")))

                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()

                            ' A group code already in the table is logged as DUP and not inserted
                            ' again.
                            If mySqldr.HasRows = True Then
                                Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                                myRow1("Types") = "SG"
                                myRow1("Logrow") = i
                                myRow1("Codes") = GridViewStgroupcode.GetRowCellValue(i, GridViewStgroupcode.Columns("Stgroupcode"))
                                myRow1("Details") = GridViewStgroupcode.GetRowCellValue(i, GridViewStgroupcode.Columns("Stgroupdes"))
                                myRow1("Errors") = "DUP"

                                mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                                mDupKey = True
                                mAddC = mAddC + 1
                                mError = True
                            End If

                            mySqldr.Close()

                            If mDupKey = False Then
                                ' A row with an empty group code is skipped silently: no insert,
                                ' no log entry, no change to mAddC. The select above still ran for
                                ' it, so an empty code that already exists in the table is logged
                                ' as a duplicate instead.
                                If GridViewStgroupcode.GetRowCellValue(i, GridViewStgroupcode.Columns("Stgroupcode")) <> "" Then
                                    mPar = New List(Of String)
                                    ' Saleacc and Buyacc receive empty string literals; only the
                                    ' code and the description come from the grid.
                                    mLogSqlStr = "Insert Into Stgroupcode (Stgroupcode,Stgroupdes,Saleacc,Buyacc)"
                                    mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewStgroupcode.GetRowCellValue(i, GridViewStgroupcode.Columns("Stgroupcode"))) & ","
                                    mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewStgroupcode.GetRowCellValue(i, GridViewStgroupcode.Columns("Stgroupdes"))) & ","
                                    mLogSqlStr = mLogSqlStr & "'',"
                                    mLogSqlStr = mLogSqlStr & "'')"

                                    With PrepareCommand(mPar)
                                        .CommandType = CommandType.Text
                                        .CommandText = mLogSqlStr
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                End If
                            End If
                        Else
                            ' Cap exit from the group-code loop; it behaves like the one in the
                            ' Stcodemain loop.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as SG.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "SG"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewStgroupcode.GetRowCellValue(i, GridViewStgroupcode.Columns("Stgroupcode"))
                        myRow1("Details") = GridViewStgroupcode.GetRowCellValue(i, GridViewStgroupcode.Columns("Stgroupdes"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i

                ' Locationcode rows. Duplicates are checked on Locationcode and logged as LO, with
                ' Locationdes as details.
                For i As Integer = 0 To GridViewLocationcode.RowCount - 1
                    Try
                        If mAddC < mNoRow Then
                            Dim mDupKey As Boolean = False
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Select * From  Locationcode Where Locationcode = " & AddParam(mPar, GridViewLocationcode.GetRowCellValue(i, GridViewLocationcode.Columns("Locationcode")))
                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()

                            If mySqldr.HasRows = True Then
                                Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                                myRow1("Types") = "LO"
                                myRow1("Logrow") = i
                                myRow1("Codes") = GridViewLocationcode.GetRowCellValue(i, GridViewLocationcode.Columns("Locationcode"))
                                myRow1("Details") = GridViewLocationcode.GetRowCellValue(i, GridViewLocationcode.Columns("Locationdes"))
                                myRow1("Errors") = "DUP"

                                mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                                mDupKey = True
                                mAddC = mAddC + 1
                                ' The reader is still on the matched row here, so its stored
                                ' Locationcode can be read. A duplicate whose stored code is "00"
                                ' is logged and counted toward the cap but does not set mError. On
                                ' its own it still writes TransferLog.txt, yet the run can end
                                ' with mImportMsg.
                                If mySqldr.Item("Locationcode") = "00" Then
                                Else
                                    mError = True
                                End If

                            End If

                            mySqldr.Close()

                            If mDupKey = False Then
                                ' Empty location codes are skipped silently, as in the group-code
                                ' loop.
                                If GridViewLocationcode.GetRowCellValue(i, GridViewLocationcode.Columns("Locationcode")) <> "" Then
                                    mPar = New List(Of String)
                                    ' Only the code and the description are inserted.
                                    mLogSqlStr = "Insert Into Locationcode (Locationcode,Locationdes)"
                                    mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewLocationcode.GetRowCellValue(i, GridViewLocationcode.Columns("Locationcode"))) & ","
                                    mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewLocationcode.GetRowCellValue(i, GridViewLocationcode.Columns("Locationdes"))) & ")"
                                    With PrepareCommand(mPar)
                                        .CommandType = CommandType.Text
                                        .CommandText = mLogSqlStr
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                End If
                            End If
                        Else
                            ' Cap exit. This is the last ST loop, so reaching it skips every AR
                            ' and AP grid.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as LO. Unlike duplicates, they always set mError,
                        ' including for code "00".
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "LO"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewLocationcode.GetRowCellValue(i, GridViewLocationcode.Columns("Locationcode"))
                        myRow1("Details") = GridViewLocationcode.GetRowCellValue(i, GridViewLocationcode.Columns("Locationdes"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i
            End If

            If ChbAr.Checked = True Then
                ' Arcode rows. Duplicates are checked on Arcode and logged as AR, with Arname as
                ' details. The AR pass runs after the ST pass and before the AP pass.
                For i As Integer = 0 To GridViewArcode.RowCount - 1
                    Try
                        If mAddC < mNoRow Then
                            Dim mDupKey As Boolean = False
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Select * From  Arcode Where Arcode = " & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcode")))

                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()

                            ' An existing Arcode is logged as DUP and left unchanged.
                            If mySqldr.HasRows = True Then
                                Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                                myRow1("Types") = "AR"
                                myRow1("Logrow") = i
                                myRow1("Codes") = GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcode"))
                                myRow1("Details") = GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arname"))
                                myRow1("Errors") = "DUP"

                                mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                                mDupKey = True
                                mAddC = mAddC + 1
                                mError = True
                            End If

                            mySqldr.Close()

                            If mDupKey = False Then
                                mPar = New List(Of String)
                                ' Twenty-four columns, ending in Acccode, which receives an empty
                                ' string literal. Arcreditmoney and Arcreditday fall back to 0,
                                ' and Arbirthday falls back to a single-space string.
                                mLogSqlStr = "Insert into Arcode (Arcode, Artitle, Arname, Arcallname, Argroupcode, Araddr1"
                                mLogSqlStr = mLogSqlStr & ", Araddr2, Ardocaddr1, Ardocaddr2, Aremail, Arwebsite, Arbirthday, Arsex, Arlevel"
                                mLogSqlStr = mLogSqlStr & ", Arpricetype, Arcreditmoney, Arcreditday, Armember, Arcomments, Latitude, Longitude,Artaxid,Arbranchcode,Acccode)"
                                mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcode"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Artitle"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arname"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcallname"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Argroupcode"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Araddr1"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Araddr2"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Ardocaddr1"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Ardocaddr2"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Aremail"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arwebsite"))) & ","
                                If IsDBNull(GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arbirthday"))) = False Then
                                    ' Only the first two characters of the birthday text are
                                    ' tested: Mid takes characters 1 and 2, and if they trim to
                                    ' nothing the literal ' ' is used. Example: "15/03/1990"
                                    ' passes and is sent unchanged, without CheckDate, while "  /
                                    ' /" gives ' '.
                                    If Trim(Mid(GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arbirthday")), 1, 2)).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arbirthday"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "' ',"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "' ',"
                                End If

                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arsex"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arlevel"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arpricetype"))) & ","
                                ' Arcreditmoney and Arcreditday use the DBNull-or-blank fallback
                                ' to the literal 0.
                                If IsDBNull(GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcreditmoney"))) = False Then
                                    If Trim(GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcreditmoney"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcreditmoney"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                If IsDBNull(GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcreditday"))) = False Then
                                    If Trim(GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcreditday"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcreditday"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Armember"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcomments"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Latitude"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Longitude"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Artaxid"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arbranchcode"))) & ","
                                ' Acccode gets ''; the parameter list ends with Arbranchcode.
                                mLogSqlStr = mLogSqlStr & "'')"

                                With PrepareCommand(mPar)
                                    .CommandType = CommandType.Text
                                    .CommandText = mLogSqlStr
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                        Else
                            ' Cap exit inside the AR pass; no AP rows are reached after it.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as AR with Arname as details.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "AR"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arcode"))
                        myRow1("Details") = GridViewArcode.GetRowCellValue(i, GridViewArcode.Columns("Arname"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i

                ' Arcontact rows are inserted without a duplicate check. The same contact imported
                ' twice is added twice unless the database refuses it, in which case the row is
                ' logged as ERR.
                For i As Integer = 0 To GridViewArcontact.RowCount - 1
                    Try
                        If mAddC < mNoRow Then
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Insert into Arcontact (Arcode,Arcontacttitle,Arcontactname,Arcontactposition,Arcontactbirthday,Arcontacttel,Arcontactmail)"
                            mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewArcontact.GetRowCellValue(i, GridViewArcontact.Columns("Arcode"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcontact.GetRowCellValue(i, GridViewArcontact.Columns("Arcontacttitle"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcontact.GetRowCellValue(i, GridViewArcontact.Columns("Arcontactname"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcontact.GetRowCellValue(i, GridViewArcontact.Columns("Arcontactposition"))) & ","
                            ' A non-blank contact birthday goes through CheckDate and the result
                            ' is bound as a parameter. DBNull or whitespace gives the literal ' '.
                            If IsDBNull(GridViewArcontact.GetRowCellValue(i, GridViewArcontact.Columns("Arcontactbirthday"))) = False Then
                                If Trim(GridViewArcontact.GetRowCellValue(i, GridViewArcontact.Columns("Arcontactbirthday"))).Length <> 0 Then
                                    mLogSqlStr = mLogSqlStr & AddParam(mPar, CheckDate(GridViewArcontact.GetRowCellValue(i, GridViewArcontact.Columns("Arcontactbirthday")))) & ","
                                Else
                                    mLogSqlStr = mLogSqlStr & "' ',"
                                End If
                            Else
                                mLogSqlStr = mLogSqlStr & "' ',"
                            End If

                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcontact.GetRowCellValue(i, GridViewArcontact.Columns("Arcontacttel"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArcontact.GetRowCellValue(i, GridViewArcontact.Columns("Arcontactmail"))) & ")"
                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            ' Cap exit. This loop opens no reader, so mySqldr is closed only if
                            ' some earlier loop assigned it.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            If mySqldr IsNot Nothing Then mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as AC with Arcontactname as details.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "AC"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewArcontact.GetRowCellValue(i, GridViewArcontact.Columns("Arcode"))
                        myRow1("Details") = GridViewArcontact.GetRowCellValue(i, GridViewArcontact.Columns("Arcontactname"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i

                ' Argroupcode rows. Duplicates are checked on Argroupcode and logged as AG, with
                ' Argroupdes as details. Unlike the ST group-code loop, an empty code is not
                ' skipped and is inserted like any other.
                For i As Integer = 0 To GridViewArgroupcode.RowCount - 1
                    Try
                        If mAddC < mNoRow Then
                            Dim mDupKey As Boolean = False
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Select * From  Argroupcode Where Argroupcode = " & AddParam(mPar, GridViewArgroupcode.GetRowCellValue(i, GridViewArgroupcode.Columns("Argroupcode")))
                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()

                            If mySqldr.HasRows = True Then
                                Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                                myRow1("Types") = "AG"
                                myRow1("Logrow") = i
                                myRow1("Codes") = GridViewArgroupcode.GetRowCellValue(i, GridViewArgroupcode.Columns("Argroupcode"))
                                myRow1("Details") = GridViewArgroupcode.GetRowCellValue(i, GridViewArgroupcode.Columns("Argroupdes"))
                                myRow1("Errors") = "DUP"

                                mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                                mDupKey = True
                                mAddC = mAddC + 1
                                mError = True
                            End If

                            mySqldr.Close()

                            If mDupKey = False Then
                                mPar = New List(Of String)
                                ' Only the code and the description are inserted.
                                mLogSqlStr = "Insert Into Argroupcode (Argroupcode,Argroupdes)"
                                mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewArgroupcode.GetRowCellValue(i, GridViewArgroupcode.Columns("Argroupcode"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArgroupcode.GetRowCellValue(i, GridViewArgroupcode.Columns("Argroupdes"))) & ")"
                                With PrepareCommand(mPar)
                                    .CommandType = CommandType.Text
                                    .CommandText = mLogSqlStr
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                        Else
                            ' Cap exit from the AR group loop.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            If mySqldr IsNot Nothing Then mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as AG.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "AG"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewArgroupcode.GetRowCellValue(i, GridViewArgroupcode.Columns("Argroupcode"))
                        myRow1("Details") = GridViewArgroupcode.GetRowCellValue(i, GridViewArgroupcode.Columns("Argroupdes"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i

                ' Armember rows. A row is a duplicate when any Armember row already has its
                ' Arcode, and the select runs inside the transaction. So at most one row per
                ' Arcode is added by a run, and none if one already existed. Problems are logged
                ' as AM with the fixed text Member as details.
                For i As Integer = 0 To GridViewArmember.RowCount - 1
                    Try
                        If mAddC < mNoRow Then
                            Dim mDupKey As Boolean = False
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Select * From  Armember Where Arcode = " & AddParam(mPar, GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Arcode")))
                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()

                            If mySqldr.HasRows = True Then
                                Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                                myRow1("Types") = "AM"
                                myRow1("Logrow") = i
                                myRow1("Codes") = GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Arcode"))
                                myRow1("Details") = "Member"
                                myRow1("Errors") = "DUP"

                                mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                                mDupKey = True
                                mAddC = mAddC + 1
                                mError = True
                            End If

                            mySqldr.Close()

                            If mDupKey = False Then
                                mPar = New List(Of String)
                                mLogSqlStr = "Insert into Armember (Arcode,Memberbeginday,Memberendday,Keepscore,Memberscore,Scorecondition,Promotioncode,Promotiondes,Membercondition1,Membercondition2)"
                                mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Arcode"))) & ","
                                ' A blank or DBNull begin day falls back to today:
                                ' CheckDate(DateTime.Now) is quoted and written straight into the
                                ' SQL. A present value is passed through CheckDate and bound as a
                                ' parameter.
                                If IsDBNull(GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Memberbeginday"))) = False Then
                                    If Trim(GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Memberbeginday"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, CheckDate(GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Memberbeginday")))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "'" & CheckDate((System.DateTime.Now)) & "',"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "'" & CheckDate((System.DateTime.Now)) & "',"
                                End If

                                ' Memberendday follows the same rule, so a member row with both
                                ' dates missing gets today's date for both.
                                If IsDBNull(GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Memberendday"))) = False Then
                                    If Trim(GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Memberendday"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, CheckDate(GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Memberendday")))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "'" & CheckDate((System.DateTime.Now)) & "',"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "'" & CheckDate((System.DateTime.Now)) & "',"
                                End If

                                ' Keepscore has no fallback, while Memberscore and Scorecondition
                                ' fall back to 0.
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Keepscore"))) & ","
                                If IsDBNull(GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Memberscore"))) = False Then
                                    If Trim(GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Memberscore"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Memberscore"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                If IsDBNull(GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Scorecondition"))) = False Then
                                    If Trim(GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Scorecondition"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Scorecondition"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Promotioncode"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Promotiondes"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Membercondition1"))) & ","
                                ' The promotion and condition fields are passed unchanged; this
                                ' closes the ten-value list.
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Membercondition2"))) & ")"
                                With PrepareCommand(mPar)
                                    .CommandType = CommandType.Text
                                    .CommandText = mLogSqlStr
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If

                        Else
                            ' Cap exit from the member loop.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as AM with Member as details, like duplicates.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "AM"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewArmember.GetRowCellValue(i, GridViewArmember.Columns("Arcode"))
                        myRow1("Details") = "Member"
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i

                ' Arphone rows are inserted with no duplicate check. A rejected insert is logged
                ' as AT, with the phone number as details.
                For i As Integer = 0 To GridViewArphone.RowCount - 1
                    Try
                        If mAddC < mNoRow Then

                            Dim mPar As New List(Of String)
                            ' Four parameters in column order: Arcode, Arphonetype, Arphoneno,
                            ' Arphoneext.
                            mLogSqlStr = "Insert Into Arphone (Arcode,Arphonetype,Arphoneno,Arphoneext)"
                            mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewArphone.GetRowCellValue(i, GridViewArphone.Columns("Arcode"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArphone.GetRowCellValue(i, GridViewArphone.Columns("Arphonetype"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArphone.GetRowCellValue(i, GridViewArphone.Columns("Arphoneno"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewArphone.GetRowCellValue(i, GridViewArphone.Columns("Arphoneext"))) & ")"
                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With

                        Else
                            ' Cap exit. This is the last AR loop, so no AP rows are imported after
                            ' it.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            If mySqldr IsNot Nothing Then mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as AT.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "AT"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewArphone.GetRowCellValue(i, GridViewArphone.Columns("Arcode"))
                        myRow1("Details") = GridViewArphone.GetRowCellValue(i, GridViewArphone.Columns("Arphoneno"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i
            End If

            If ChbAp.Checked = True Then
                ' Apcode rows. Duplicates are checked on Apcode and logged as AP, with Apname as
                ' details. The AP pass is the last one.
                For i As Integer = 0 To GridViewApcode.RowCount - 1
                    Try
                        If mAddC < mNoRow Then
                            Dim mDupKey As Boolean = False
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Select * From  Apcode Where Apcode = " & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apcode")))

                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()

                            If mySqldr.HasRows = True Then
                                Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                                myRow1("Types") = "AP"
                                myRow1("Logrow") = i
                                myRow1("Codes") = GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apcode"))
                                myRow1("Details") = GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apname"))
                                myRow1("Errors") = "DUP"

                                mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                                mDupKey = True
                                mAddC = mAddC + 1
                                mError = True
                            End If

                            mySqldr.Close()

                            If mDupKey = False Then
                                mPar = New List(Of String)
                                ' Twenty-two columns. Unlike the AR insert there are no price-type
                                ' or member columns, and Acccode again receives an empty string
                                ' literal.
                                mLogSqlStr = "Insert Into Apcode (Apcode,Aptitle,Apname,Apcallname,Apgroupcode,Apaddr1,Apaddr2,Apdocaddr1,Apdocaddr2,Apemail,Apwebsite,Apbirthday,Apsex"
                                mLogSqlStr = mLogSqlStr & ",Aplevel,Apcreditmoney,Apcreditday,Apcomments,Latitude,Longitude,Aptaxid,Apbranchcode,Acccode)"
                                mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apcode"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Aptitle"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apname"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apcallname"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apgroupcode"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apaddr1"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apaddr2"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apdocaddr1"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apdocaddr2"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apemail"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apwebsite"))) & ","
                                If IsDBNull(GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apbirthday"))) = False Then
                                    ' Apbirthday uses the same two-character test as Arbirthday
                                    ' and is sent unchanged when it passes.
                                    If Trim(Mid(GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apbirthday")), 1, 2)).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apbirthday"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "' ',"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "' ',"
                                End If

                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apsex"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Aplevel"))) & ","
                                ' Apcreditmoney is tested only for DBNull, so a blank cell is sent
                                ' as a parameter. Apcreditday also replaces blanks with 0.
                                If IsDBNull(GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apcreditmoney"))) = False Then
                                    mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apcreditmoney"))) & ","
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                If IsDBNull(GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apcreditday"))) = False Then
                                    If Trim(GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apcreditday"))).Length <> 0 Then
                                        mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apcreditday"))) & ","
                                    Else
                                        mLogSqlStr = mLogSqlStr & "0,"
                                    End If
                                Else
                                    mLogSqlStr = mLogSqlStr & "0,"
                                End If
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apcomments"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Latitude"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Longitude"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Aptaxid"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apbranchcode"))) & ","
                                mLogSqlStr = mLogSqlStr & "'')"

                                With PrepareCommand(mPar)
                                    .CommandType = CommandType.Text
                                    .CommandText = mLogSqlStr
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                        Else
                            ' Cap exit from the AP code loop.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as AP.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "AP"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apcode"))
                        myRow1("Details") = GridViewApcode.GetRowCellValue(i, GridViewApcode.Columns("Apname"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i

                ' Apcontact rows, like Arcontact rows, are inserted without a duplicate check and
                ' logged as APC on failure.
                For i As Integer = 0 To GridViewApcontact.RowCount - 1
                    Try
                        If mAddC < mNoRow Then
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Insert Into Apcontact (Apcode,Apcontacttitle,Apcontactname,Apcontactposition,Apcontactbirthday,Apcontacttel,Apcontactmail)"
                            mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewApcontact.GetRowCellValue(i, GridViewApcontact.Columns("Apcode"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcontact.GetRowCellValue(i, GridViewApcontact.Columns("Apcontacttitle"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcontact.GetRowCellValue(i, GridViewApcontact.Columns("Apcontactname"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcontact.GetRowCellValue(i, GridViewApcontact.Columns("Apcontactposition"))) & ","
                            ' Birthday handling matches Arcontact: CheckDate and a parameter when
                            ' present, ' ' otherwise.
                            If IsDBNull(GridViewApcontact.GetRowCellValue(i, GridViewApcontact.Columns("Apcontactbirthday"))) = False Then
                                If Trim(GridViewApcontact.GetRowCellValue(i, GridViewApcontact.Columns("Apcontactbirthday"))).Length <> 0 Then
                                    mLogSqlStr = mLogSqlStr & AddParam(mPar, CheckDate(GridViewApcontact.GetRowCellValue(i, GridViewApcontact.Columns("Apcontactbirthday")))) & ","
                                Else
                                    mLogSqlStr = mLogSqlStr & "' ',"
                                End If
                            Else
                                mLogSqlStr = mLogSqlStr & "' ',"
                            End If

                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcontact.GetRowCellValue(i, GridViewApcontact.Columns("Apcontacttel"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApcontact.GetRowCellValue(i, GridViewApcontact.Columns("Apcontactmail"))) & ")"
                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            ' Cap exit from the AP contact loop.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            If mySqldr IsNot Nothing Then mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as APC with Apcontactname as details.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "APC"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewApcontact.GetRowCellValue(i, GridViewApcontact.Columns("Apcode"))
                        myRow1("Details") = GridViewApcontact.GetRowCellValue(i, GridViewApcontact.Columns("Apcontactname"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i

                ' Apgroupcode rows. Duplicates are checked on Apgroupcode and logged as APG. Empty
                ' codes are inserted, not skipped.
                For i As Integer = 0 To GridViewApgroupcode.RowCount - 1
                    Try
                        If mAddC < mNoRow Then
                            Dim mDupKey As Boolean = False
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Select * From  Apgroupcode Where Apgroupcode = " & AddParam(mPar, GridViewApgroupcode.GetRowCellValue(i, GridViewApgroupcode.Columns("Apgroupcode")))
                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()

                            If mySqldr.HasRows = True Then
                                Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                                myRow1("Types") = "APG"
                                myRow1("Logrow") = i
                                myRow1("Codes") = GridViewApgroupcode.GetRowCellValue(i, GridViewApgroupcode.Columns("Apgroupcode"))
                                myRow1("Details") = GridViewApgroupcode.GetRowCellValue(i, GridViewApgroupcode.Columns("Apgroupdes"))
                                myRow1("Errors") = "DUP"

                                mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                                mDupKey = True
                                mAddC = mAddC + 1
                                mError = True
                            End If

                            mySqldr.Close()

                            If mDupKey = False Then
                                mPar = New List(Of String)
                                mLogSqlStr = "Insert Into Apgroupcode (Apgroupcode,Apgroupdes)"
                                mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewApgroupcode.GetRowCellValue(i, GridViewApgroupcode.Columns("Apgroupcode"))) & ","
                                mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApgroupcode.GetRowCellValue(i, GridViewApgroupcode.Columns("Apgroupdes"))) & ")"
                                With PrepareCommand(mPar)
                                    .CommandType = CommandType.Text
                                    .CommandText = mLogSqlStr
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                        Else
                            ' Cap exit from the AP group loop.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            If mySqldr IsNot Nothing Then mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as APG.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "APG"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewApgroupcode.GetRowCellValue(i, GridViewApgroupcode.Columns("Apgroupcode"))
                        myRow1("Details") = GridViewApgroupcode.GetRowCellValue(i, GridViewApgroupcode.Columns("Apgroupdes"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i

                ' Apphone rows are inserted with no duplicate check. Failures are logged as APT,
                ' with the phone number as details.
                For i As Integer = 0 To GridViewApphone.RowCount - 1
                    Try
                        If mAddC < mNoRow Then
                            Dim mPar As New List(Of String)
                            mLogSqlStr = "Insert Into Apphone (Apcode,Apphonetype,Apphoneno,Apphoneext)"
                            mLogSqlStr = mLogSqlStr & "Values (" & AddParam(mPar, GridViewApphone.GetRowCellValue(i, GridViewApphone.Columns("Apcode"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApphone.GetRowCellValue(i, GridViewApphone.Columns("Apphonetype"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApphone.GetRowCellValue(i, GridViewApphone.Columns("Apphoneno"))) & ","
                            mLogSqlStr = mLogSqlStr & AddParam(mPar, GridViewApphone.GetRowCellValue(i, GridViewApphone.Columns("Apphoneext"))) & ")"
                            With PrepareCommand(mPar)
                                .CommandType = CommandType.Text
                                .CommandText = mLogSqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            ' Cap exit from the final loop.
                            LbError.Visible = True
                            PictureError.Visible = True
                            PictureOK.Visible = False
                            MessageBox.Show(mErrorMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Dim mTranserFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

                            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                                LbError.Visible = True
                                Using mWriteFile As StreamWriter = File.CreateText(mTranserFileName)
                                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                                    Next j
                                    mWriteFile.Close()
                                End Using
                            End If

                            ProgressBar.Value = ProgressBar.Maximum
                            myTr.commit()
                            Me.Cursor = Cursors.Default
                            If mySqldr IsNot Nothing Then mySqldr.Close()
                            myConn.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Failures are logged as APT.
                        Dim myRow1 As DataRow = mLogDS.Tables("Errorlogs").NewRow

                        myRow1("Types") = "APT"
                        myRow1("Logrow") = i
                        myRow1("Codes") = GridViewApphone.GetRowCellValue(i, GridViewApphone.Columns("Apcode"))
                        myRow1("Details") = GridViewApphone.GetRowCellValue(i, GridViewApphone.Columns("Apphoneno"))
                        myRow1("Errors") = "ERR"

                        mLogDS.Tables("Errorlogs").Rows.Add(myRow1)
                        mAddC = mAddC + 1
                        mError = True
                    End Try

                    ProgressBar.Value = ProgressBar.Value + 1
                Next i
            End If

            ' Normal end of the loops, using the same TransferLog.txt path as the cap exits. The
            ' file is rewritten only when problems were logged, so a clean run leaves any earlier
            ' log file in place.
            Dim myFileName As String = (Application.StartupPath & "\" & "TransferLog.txt")

            ' Logged rows turn on the error indicators here. The success branch below turns them
            ' off again when mError is False, which happens when every logged row is a duplicate
            ' of location code "00".
            If mLogDS.Tables("Errorlogs").Rows.Count > 0 Then
                LbError.Visible = True
                PictureError.Visible = True
                PictureOK.Visible = False
                Using mWriteFile As StreamWriter = File.CreateText(myFileName)
                    ' Lines keep the order in which problems were found: ST tables first, then AR,
                    ' then AP, and within each table by grid row.
                    For j As Integer = 0 To mLogDS.Tables("Errorlogs").Rows.Count - 1
                        mWriteFile.WriteLine(mLogDS.Tables("Errorlogs").Rows(j)("Types") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Logrow") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Codes") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Details") & "," & mLogDS.Tables("Errorlogs").Rows(j)("Errors"))
                    Next j
                    mWriteFile.Close()
                End Using
            End If

            ' Each counted row added one, so Value normally already equals Maximum here.
            ProgressBar.Value = ProgressBar.Maximum

            ' All inserts from every selected group are committed together. This is the only
            ' commit on the path that processes every row.
            myTr.commit()
            ' Cursor.Current is reset here and in the outer Catch; the cap exits reset Me.Cursor
            ' instead.
            Cursor.Current = Cursors.Default
            ' mError picks the closing message. If it is set, mErrorMsg3 is shown; otherwise the
            ' completion label and OK picture are shown with mImportMsg.
            If mError = True Then
                MessageBox.Show(mErrorMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                LbComplete.Visible = True
                LbError.Visible = False
                PictureError.Visible = False
                PictureOK.Visible = True
                MessageBox.Show(mImportMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' The message joins mErrorMsg, the exception text, a fixed label and mCode. Any
            ' exception from Rollback is discarded, so the user sees only the first error. If the
            ' failure happened before BeginTransaction, myTr is whatever the field held before.
            MessageBox.Show(mErrorMsg & ex.Message & "รหัสสินค้า " & mCode, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Cursor.Current = Cursors.Default
            Try
                myTr.Rollback()
            Catch
            End Try
            ' Exit Sub still runs Finally, which closes the connection.
            Exit Sub
        Finally
            ' Closing here covers every exit from the Try, including the early returns from the
            ' cap branches.
            myConn.Close()
        End Try
    End Sub

    Private Function AddParam(ByVal mValues As List(Of String), ByVal mValue As Object) As String
        mValues.Add("" & mValue)
        ' Type 0 is OleDb here, matching the provider choice in AddData and PrepareCommand.
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & mValues.Count
    End Function

    Private Function PrepareCommand(ByVal mValues As List(Of String)) As IDbCommand
        Dim mCommand As IDbCommand = Nothing
        Select Case myDatabasetype
            Case 0 : mCommand = New OleDbCommand
            Case 1 : mCommand = New SqlCommand
            Case 2 : mCommand = New MySqlCommand
        End Select
        For k As Integer = 0 To mValues.Count - 1
            ' CreateParameter returns the provider's own parameter type, so one loop serves all
            ' three providers.
            Dim mParam As IDbDataParameter = mCommand.CreateParameter()
            mParam.ParameterName = "@p" & (k + 1)
            ' Values are the strings collected by AddParam. No DbType is set, so the parameter
            ' type is inferred from the string value.
            mParam.Value = mValues(k)
            mCommand.Parameters.Add(mParam)
        Next k
        Return mCommand
    End Function

End Class
