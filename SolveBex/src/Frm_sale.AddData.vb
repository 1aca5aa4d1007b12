' Saves a new sale entered on the form as one database transaction on an OleDb, SQL Server or
' MySQL connection. The provider is chosen by myDatabasetype. AddData first checks the form.
' Inside the transaction it can assign the next sale and tax document numbers, and it writes the
' sale header and detail rows. It then records stock movements for serial, plain and lot items,
' followed by the payment or receivable rows, the member points and the discount rows. It commits,
' and only after that runs the member-score and accounting steps. SqlParam binds each text value
' as a parameter on the shared myCmd, and SqlNumber writes numeric cells straight into the SQL
' text. Every statement must call myCmd.Parameters.Clear() before it is built so that the
' parameter list matches its placeholders.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: checks, confirmation, connection, run numbers, duplicate checks,
    ''' header, lines and stock, serial rows, cash or receivable, points, discounts, log, stock
    ''' totals, commit, then the post-commit steps. Any Exit Sub inside the Try leaves the
    ''' transaction uncommitted, and the Finally block closes the connection. Because of this, a
    ''' rejected line discards every insert made earlier in the same call.
    ''' </summary>
    Private Sub AddData()

        Dim i, k As Integer
        Dim du As OleDbDataReader
        Dim dTr As OleDbTransaction
        Dim gr As SqlDataReader
        Dim grTr As SqlTransaction
        Dim dr As MySqlDataReader
        Dim drTr As MySqlTransaction
        ' q tracks the last Stcard item number handed out in this save. x is the Arcard item base,
        ' and j is the discount-row loop index.
        Dim q, j, a, x As Integer
        ' g and h hold the next sale-run and temp-tax-run values that are written back to Docno. i
        ' plays the same role for the tax run.
        Dim g, h As Integer
        ' cc is reused. It first holds the grid's total cost for the header. Later it holds a
        ' plain line's Sumcost, and for lot lines the sum of lot quantities.
        Dim cc, cc1 As Decimal
        Dim cqty As Decimal
        ' bo1 is the total of points redeemed through discount rows. gc1 is the loop index over
        ' those rows.
        Dim bo1, gc1, x1 As Integer
        ' db counts matching serial or lot rows for the current line, and it is reused later as a
        ' loop index over the serial and cash tables.
        Dim db, db1 As Integer
        Dim remainmoney As Decimal

        ' With add rights set to "N", the method returns before any message, connection or
        ' transaction is created.
        If mCanadd = "N" Then
            Exit Sub
        End If

        ' A document number must be typed even when the run-number block below will replace it.
        ' Whitespace-only text counts as empty.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' a ends above zero only when every grid row has an empty Stcode. For example, three blank
        ' rows give a = 3 and the save is refused. Blank, blank, "A001" resets a to 0 at the third
        ' row and the loop stops.
        a = 0
        GridView.MoveFirst()
        For k = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                a = a + 1
            Else
                a = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        ' The focus goes back to the first row because later steps read the grid through the
        ' focused row.
        GridView.MoveFirst()

        If a > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' An empty grid never enters the loop above, so a stays 0 and needs this separate check.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The tax document field must not be empty here, even when mChkruntax later replaces it
        ' with a generated number.
        If Me.TxtTaxdoc.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' A sale type text starting with "2" requires a customer code, which the Arcard insert
        ' further down uses.
        If Mid(ComboSaletype.Text, 1, 1) = "2" Then
            If Trim(TxtArcode.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' A failed credit check only shows a warning. The save then goes on to the confirmation
        ' prompt.
        If ComboSaletype.SelectedIndex = 1 Then
            If ChkCreditAr() = False Then
                MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        ' Answering No returns before any database work is done.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' myConn and myCmd are shared fields whose concrete provider types follow myDatabasetype:
        ' 0 is OleDb, 1 is SQL Server and 2 is MySQL. SqlParam reads the same setting to choose
        ' its placeholder style.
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

        Dim myStrsql As String = ""

        Try

            With myConn
                ' A connection left open by an earlier call is closed so that the connection
                ' string can be set again before it is reopened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every statement from here to the Commit runs in this ReadCommitted transaction,
            ' including those issued by the log and stock-total helpers, which receive myTr.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Clearing the parameters restarts SqlParam numbering at @p0. Without it, parameters
            ' left over from the previous statement would stay bound, and under OleDb's positional
            ' "?" they would shift every value.
            myCmd.Parameters.Clear()
            ' This check uses the document number as typed. The number generated below is not
            ' checked against Salehead before the insert.
            myStrsql = "Select * From  Salehead Where Docno=" & SqlParam(TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrsql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            With mySqldr
                ' Read is called before HasRows is tested. If a row with this number exists, the
                ' method leaves through Exit Sub and the Finally block, and nothing has been
                ' committed yet.
                .Read()
                If .HasRows = True Then
                    MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    .Close()
                    myConn.Close()
                    Exit Sub
                Else
                    .Close()

                    ' Both the global run setting and this form's mChkrundoc flag must be "Y" for
                    ' a sale number to be generated. Otherwise the typed number is kept.
                    If myRunDoc = "Y" Then
                        If mChkrundoc = "Y" Then

                            myCmd.Parameters.Clear()
                            ' Locks the branch row first, so only one save at a time reads and bumps the run.
                            myStrsql = "Update Docno Set Saledocrun=Saledocrun Where BranchNo = " & SqlParam(myBranchNo)
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = myStrsql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                            myCmd.Parameters.Clear()
                            ' The read runs after the locking update in the same transaction, so
                            ' the value it sees cannot be bumped by another save until this one
                            ' commits or rolls back.
                            myStrsql = "Select * From Docno Where BranchNo = " & SqlParam(myBranchNo)

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = myStrsql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            With mySqldr
                                .Read()
                                If .HasRows = True Then
                                    If myWorkBranch = "Y" Then
                                        ' With branch numbering, the number is the prefix, then
                                        ' the branch, a dash and RunDigit of the next run. For
                                        ' example, Saledocref "IV", branch "01" and Saledocrun 41
                                        ' give "IV01-" & RunDigit(42).
                                        TxtDocno.Text = Trim(mySqldr.Item("Saledocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Saledocrun") + 1)
                                    Else
                                        TxtDocno.Text = Trim(mySqldr.Item("Saledocref")) & RunDigit(mySqldr.Item("Saledocrun") + 1)
                                    End If
                                    ' g is the run just used (the stored run plus one). It is
                                    ' written back so that the next save starts from it.
                                    g = mySqldr.Item("Saledocrun")
                                    g = g + 1

                                    .Close()

                                    myCmd.Parameters.Clear()
                                    myStrsql = "Update Docno Set Saledocrun=" & g & " Where BranchNo = " & SqlParam(myBranchNo)

                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = myStrsql
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With

                                End If

                                ' Close is called again here so that the reader is also closed
                                ' when no Docno row exists for the branch. In that case TxtDocno
                                ' keeps its typed value.
                                .Close()


                            End With

                        End If
                    End If

                    If myRunDoc = "Y" Then
                        If mChkruntax = "Y" Then

                            myCmd.Parameters.Clear()
                            ' Locks the branch row first, so only one save at a time reads and bumps the run.
                            myStrsql = "Update Docno Set Tempdocrun=Tempdocrun, Taxdocrun=Taxdocrun Where BranchNo = " & SqlParam(myBranchNo)
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = myStrsql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                            myCmd.Parameters.Clear()
                            ' When every branch shares one tax series, the select has no filter
                            ' and Read takes the first Docno row. The matching updates below then
                            ' write the new run to every row.
                            If myRunsametaxdoc = "Y" Then
                                myStrsql = "Select * From Docno "
                            Else
                                myStrsql = "Select * From Docno Where BranchNo = " & SqlParam(myBranchNo)
                            End If

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = myStrsql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            With mySqldr
                                .Read()
                                If .HasRows = True Then

                                    ' Tax type "3" draws from the temporary series
                                    ' (Tempdocref/Tempdocrun). Every other tax type uses the
                                    ' Taxdocref/Taxdocrun series.
                                    If Mid(ComboTaxtype.Text, 1, 1) = "3" Then
                                        If myWorkBranch = "Y" Then
                                            If myRunsametaxdoc = "Y" Then
                                                ' In the shared series with branch numbering, the
                                                ' branch part is the fixed text "00". For example,
                                                ' Tempdocref "TT" and Tempdocrun 9 give "TT00-" &
                                                ' RunDigit(10).
                                                TxtTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & "00-" & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                                            Else
                                                TxtTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                                            End If
                                        Else
                                            TxtTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                                        End If
                                        h = mySqldr.Item("Tempdocrun")
                                        h = h + 1

                                        .Close()

                                        myCmd.Parameters.Clear()
                                        If myRunsametaxdoc = "Y" Then
                                            ' Without a WHERE clause, every Docno row receives the
                                            ' same temp run, which keeps the shared series in step
                                            ' across branches.
                                            myStrsql = "Update Docno Set Tempdocrun=" & h & ""
                                        Else
                                            myStrsql = "Update Docno Set Tempdocrun=" & h & " Where BranchNo = " & SqlParam(myBranchNo)
                                        End If

                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = myStrsql
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With

                                    Else
                                        If myWorkBranch = "Y" Then
                                            If myRunsametaxdoc = "Y" Then
                                                TxtTaxdoc.Text = Trim(mySqldr.Item("Taxdocref")) & "00-" & RunDigit(mySqldr.Item("Taxdocrun") + 1)
                                            Else
                                                TxtTaxdoc.Text = Trim(mySqldr.Item("Taxdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Taxdocrun") + 1)
                                            End If
                                        Else
                                            TxtTaxdoc.Text = Trim(mySqldr.Item("Taxdocref")) & RunDigit(mySqldr.Item("Taxdocrun") + 1)
                                        End If

                                        ' i becomes the tax run just used. Like g and h, it
                                        ' changes only inside the transaction.
                                        i = mySqldr.Item("Taxdocrun")
                                        i = i + 1

                                        .Close()

                                        myCmd.Parameters.Clear()
                                        If myRunsametaxdoc = "Y" Then
                                            ' The shared series again updates every Docno row, not
                                            ' only this branch's row.
                                            myStrsql = "Update Docno Set Taxdocrun=" & i & ""
                                        Else
                                            myStrsql = "Update Docno Set Taxdocrun=" & i & " Where BranchNo = " & SqlParam(myBranchNo)
                                        End If

                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = myStrsql
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With

                                    End If

                                End If

                                .Close()

                            End With

                        End If
                    End If

                    myCmd.Parameters.Clear()
                    ' Tax document numbers must be unique across sales. This test sees the number
                    ' after any generation above, and a clash ends the save uncommitted.
                    myStrsql = "Select * From  Salehead Where Taxdoc=" & SqlParam(TxtTaxdoc.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrsql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            MessageBox.Show(mDupTaxMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            .Close()
                            myConn.Close()
                            Exit Sub
                        Else
                            .Close()

                        End If

                    End With

                    ' AddCash runs inside the Try after both numbers are final. Any exception it
                    ' raises is handled by the Catch block and rolls the transaction back.
                    AddCash()

                    ' Total cost
                    cc = 0
                    ' The summary is recomputed first so that the cost total read on the next line
                    ' reflects the grid's current rows.
                    GridView.UpdateTotalSummary()
                    cc = Sumcost.SummaryItem.SummaryValue

                    ' When discount rows exist, the header discount is rebuilt from them and the
                    ' percent is zeroed. For example, rows of 50 and 20 give TxtTotalreducemoney
                    ' 70 and percent 0. With no rows, both form values are kept.
                    If myDsreduce.Tables("Salereduce").Rows.Count > 0 Then
                        TxtTotalreducemoney.Value = 0.0
                        TxtTotalreducepercent.Value = 0.0
                        For j = 0 To myDsreduce.Tables("Salereduce").Rows.Count - 1
                            TxtTotalreducemoney.Value = TxtTotalreducemoney.Value + myDsreduce.Tables("Salereduce").Rows(j)("Reducemoney")
                        Next

                    End If

                    myCmd.Parameters.Clear()
                    myStrsql = "Insert Into Salehead (Docno,Refdoc,Days,Times,Arcode,Artitle,Arname,Araddr1,Araddr2,Aremail,Artel,"
                    myStrsql = myStrsql & " Arfax,Arpricetype,Armember,Promotioncode,Saletype,Dateline,Sendday,Taxtype,Taxdoc,Taxrate,Personcode,Totalamount,"
                    myStrsql = myStrsql & " Totalreducepercent,Totalreducemoney,Totalpromotion,Totalall,Totaltrade,Totaltax,Refdeposit,Totaldeposit,"
                    myStrsql = myStrsql & " Totalremain,Totalcost,Comments,Recvmoney,Changemoney,Salestatus,Usercode,Artaxid,Arbranchcode,BranchNo,Totalnovat,Salesrc) "
                    ' Text values go through SqlParam in the same left-to-right order as the
                    ' column list. This order matters for OleDb, whose "?" placeholders bind by
                    ' position.
                    myStrsql = myStrsql & "Values (" & SqlParam(TxtDocno.Text) & ","
                    myStrsql = myStrsql & SqlParam(TxtRefdoc.Text) & ","
                    ' Dates are formatted by CheckDate and wrapped in literal quotes rather than
                    ' bound as parameters.
                    myStrsql = myStrsql & "'" & CheckDate(TxtDays.DateTime) & "',"
                    myStrsql = myStrsql & SqlParam(TxtTimes.Text) & ","
                    myStrsql = myStrsql & SqlParam(TxtArcode.Text) & ","
                    myStrsql = myStrsql & SqlParam(TxtArtitle.Text) & ","
                    myStrsql = myStrsql & SqlParam(TxtArname.Text) & ","
                    myStrsql = myStrsql & SqlParam(TxtAraddr1.Text) & ","
                    myStrsql = myStrsql & SqlParam(TxtAraddr2.Text) & ","
                    myStrsql = myStrsql & SqlParam(TxtAremail.Text) & ","
                    myStrsql = myStrsql & SqlParam(TxtArtel.Text) & ","
                    myStrsql = myStrsql & SqlParam(TxtArfax.Text) & ","
                    myStrsql = myStrsql & SqlParam(Mid(ComboArpricetype.Text, 1, 1)) & ","
                    myStrsql = myStrsql & SqlParam(Mid(ComboArmember.Text, 1, 1)) & ","
                    myStrsql = myStrsql & SqlParam(TxtPromotioncode.Text) & ","
                    myStrsql = myStrsql & SqlParam(Mid(ComboSaletype.Text, 1, 1)) & ","
                    myStrsql = myStrsql & "'" & CheckDate(TxtDateline.DateTime) & "',"
                    myStrsql = myStrsql & "'" & CheckDate(TxtSendday.DateTime) & "',"
                    myStrsql = myStrsql & SqlParam(Mid(ComboTaxtype.Text, 1, 1)) & ","
                    myStrsql = myStrsql & SqlParam(TxtTaxdoc.Text) & ","
                    ' Numeric control values are concatenated into the SQL text directly.
                    myStrsql = myStrsql & "" & TxtTaxrate.Value & ","
                    myStrsql = myStrsql & SqlParam(TxtPersoncode.Text) & ","
                    myStrsql = myStrsql & "" & TxtTotalamount.Value & ","
                    myStrsql = myStrsql & "" & TxtTotalreducepercent.Value & ","
                    myStrsql = myStrsql & "" & TxtTotalreducemoney.Value & ","
                    myStrsql = myStrsql & "" & TxtTotalpromotion.Value & ","
                    myStrsql = myStrsql & "" & TxtTotalall.Value & ","
                    myStrsql = myStrsql & "" & TxtTotaltrade.Value & ","
                    myStrsql = myStrsql & "" & TxtTotaltax.Value & ","
                    myStrsql = myStrsql & SqlParam(TxtRefdeposit.Text) & ","
                    myStrsql = myStrsql & "" & TxtTotaldeposit.Value & ","
                    myStrsql = myStrsql & "" & TxtTotalremain.Value & ","
                    ' Totalcost takes the grid's summed cost captured above, not a form field.
                    myStrsql = myStrsql & "" & cc & ","
                    myStrsql = myStrsql & SqlParam(TxtComments.Text) & ","
                    ' Recvmoney is given the same TxtTotalremain value as Totalremain, and
                    ' Changemoney is fixed at 0.0.
                    myStrsql = myStrsql & "" & TxtTotalremain.Value & ","
                    myStrsql = myStrsql & "0.0,"
                    ' New headers start with Salestatus 'X' and Salesrc 'B'.
                    myStrsql = myStrsql & "'X',"
                    myStrsql = myStrsql & SqlParam(myUserCode) & ","
                    myStrsql = myStrsql & SqlParam(TxtArtaxid.Text) & ","
                    myStrsql = myStrsql & SqlParam(Trim(TxtArbranchcode.Text)) & ","
                    myStrsql = myStrsql & SqlParam(myBranchNo) & ","
                    myStrsql = myStrsql & "" & TxtTotalnovat.Value & ","
                    myStrsql = myStrsql & "'B')"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrsql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    q = 0
                    myCmd.Parameters.Clear()
                    ' Stcard item numbers are global. The current maximum is read once and then
                    ' incremented in memory for every stock row this save inserts.
                    myStrsql = "Select Max(Stcarditem) As MaxStcarditem From Stcard "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrsql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            ' On an empty Stcard table, Max returns NULL and q stays 0, so the
                            ' first inserted row gets 1. A maximum of 120 gives 121, 122 and so
                            ' on.
                            If IsDBNull(mySqldr.Item("MaxStcarditem")) = False Then
                                q = mySqldr.Item("MaxStcarditem")
                            End If

                        End If
                    End With

                    mySqldr.Close()

                    ' Each row is read through the focused-row accessors, so the loop moves the
                    ' focus row by row instead of indexing rows.
                    GridView.MoveFirst()
                    For k = 0 To GridView.RowCount - 1
                        ' Rows without an item code are skipped entirely, with no detail row and
                        ' no stock movement.
                        If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then

                            myCmd.Parameters.Clear()
                            myStrsql = "Insert Into Saledetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                            myStrsql = myStrsql & " Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Price,Sumprice,Cost,Sumcost,"
                            myStrsql = myStrsql & " Reduceitempercent,Reduceitemmoney,Amount,Freestatus,Freelink,Saleacc,Vatcalc)"
                            ' Detail rows use the possibly regenerated TxtDocno, so they always
                            ' match the header just inserted.
                            myStrsql = myStrsql & " Values (" & SqlParam(TxtDocno.Text) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & ","
                            myStrsql = myStrsql & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                            myStrsql = myStrsql & SqlParam(GridView.GetFocusedRowCellValue("Stdes")) & ","
                            myStrsql = myStrsql & SqlParam(GridView.GetFocusedRowCellValue("Stgroupcode")) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stitem")) & ","
                            myStrsql = myStrsql & SqlParam(GridView.GetFocusedRowCellValue("Usecount")) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & ","
                            myStrsql = myStrsql & SqlParam(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                            ' Only the first character of each type column is stored. The stock
                            ' checks below, however, compare the whole cell value with "Y", "N" or
                            ' "F".
                            myStrsql = myStrsql & SqlParam(Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
                            myStrsql = myStrsql & SqlParam(Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
                            myStrsql = myStrsql & SqlParam(Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
                            myStrsql = myStrsql & SqlParam(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                            myStrsql = myStrsql & SqlParam(Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Price")) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumprice")) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                            myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & ","
                            ' New lines are saved as not free ('N') with Freelink 0.
                            myStrsql = myStrsql & "'N',"
                            myStrsql = myStrsql & "0,"
                            myStrsql = myStrsql & SqlParam(GridView.GetFocusedRowCellValue("Saleacc")) & ","
                            myStrsql = myStrsql & SqlParam(GridView.GetFocusedRowCellValue("Vatcalc")) & ")"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = myStrsql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With


                            '*** Update Stock
                            If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                                ' Rows whose item code is "-" get a detail row but no stock
                                ' movement. db is reset so that the serial or lot count starts at
                                ' zero for this line.
                                db = 0
                                ' Stock is cut only when Cuttype is "Y". SNtype then selects
                                ' serial ("Y"), plain ("N") or lot ("F") handling. Any other
                                ' SNtype writes no Stcard row.
                                If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then

                                    If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                        ' This counts the serial rows picked for this line,
                                        ' matched on the grid's Item number.
                                        For db1 = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1
                                            If GridView.GetFocusedRowCellValue("Item") = myDsSaleSN.Tables("mySN").Rows(db1)("Item") Then
                                                db = db + 1
                                            End If
                                        Next

                                        ' A serial-tracked line with no serials picked stops the
                                        ' save. The header and detail rows inserted earlier are
                                        ' not committed.
                                        If db = 0 Then
                                            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Exit Sub
                                        End If

                                        If myDsSaleSN.Tables("mySN").Rows.Count > 0 Then

                                            For db1 = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1
                                                If GridView.GetFocusedRowCellValue("Item") = myDsSaleSN.Tables("mySN").Rows(db1)("Item") Then
                                                    ' Each serial gets its own Stcard out row with a
                                                    ' fresh item number from q.
                                                    q = q + 1
                                                    myCmd.Parameters.Clear()
                                                    myStrsql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                    myStrsql = myStrsql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                    myStrsql = myStrsql & " Values (" & q & ","
                                                    myStrsql = myStrsql & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                    myStrsql = myStrsql & SqlParam(myDsSaleSN.Tables("mySN").Rows(db1)("SNLocation")) & ","
                                                    myStrsql = myStrsql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                                    myStrsql = myStrsql & SqlParam(TxtTimes.Text) & ","
                                                    ' Srcdoc stores the form's Name, and Part stores
                                                    ' ShowFormText of the window title. Both are placed
                                                    ' in quotes without SqlParam.
                                                    myStrsql = myStrsql & "'" & Name & "',"
                                                    myStrsql = myStrsql & SqlParam(TxtDocno.Text) & ","
                                                    myStrsql = myStrsql & "'" & ShowFormText(Text) & "',"
                                                    myStrsql = myStrsql & "'',"
                                                    myStrsql = myStrsql & "'',"
                                                    myStrsql = myStrsql & "0.0,"
                                                    myStrsql = myStrsql & "0.0,"
                                                    myStrsql = myStrsql & "0.0,"
                                                    myStrsql = myStrsql & SqlParam(myDsSaleSN.Tables("mySN").Rows(db1)("SN")) & ","
                                                    ' Refstcarditem links the out row back to the Stcard
                                                    ' item that brought this serial in.
                                                    myStrsql = myStrsql & "" & myDsSaleSN.Tables("mySN").Rows(db1)("Stcarditem") & ","
                                                    ' A serial leaves one unit at a time, so Outstock is
                                                    ' 1 and both Outcost and Outsumcost are the line's
                                                    ' unit Cost.
                                                    myStrsql = myStrsql & "1,"
                                                    myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                    myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                    myStrsql = myStrsql & SqlParam(myUserCode) & ","
                                                    myStrsql = myStrsql & "0.0)"

                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = myStrsql
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                    End With

                                                    myCmd.Parameters.Clear()
                                                    ' The matching in-row (same item, serial and Stcard
                                                    ' item) is flagged SNstatus 'N' so that the serial
                                                    ' no longer counts as in stock.
                                                    myStrsql = "Update Stcard Set SNstatus='N' " & _
                                                               "Where Stcode =" & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & " " & _
                                                               " And Inseries =" & SqlParam(myDsSaleSN.Tables("mySN").Rows(db1)("SN")) & " And Stcarditem=" & myDsSaleSN.Tables("mySN").Rows(db1)("Stcarditem")

                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = myStrsql
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                    End With

                                                End If
                                            Next

                                        End If

                                    ElseIf GridView.GetFocusedRowCellValue("SNtype") = "N" Then

                                        ' A plain line's unit cost is Sumcost divided by Stquan.
                                        ' For example, Sumcost 300 and Stquan 4 give Outcost 75
                                        ' and Outsumcost 300. A zero Stquan raises an exception,
                                        ' which the Catch block turns into a rollback.
                                        cqty = GridView.GetFocusedRowCellValue("Cost")
                                        cc1 = GridView.GetFocusedRowCellValue("Sumcost")
                                        cc = cc1
                                        cqty = cc / GridView.GetFocusedRowCellValue("Stquan")

                                        ' A plain line writes exactly one out row, at the grid
                                        ' row's Locationcode, with Outstock equal to Stquan.
                                        q = q + 1
                                        myCmd.Parameters.Clear()
                                        myStrsql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                        myStrsql = myStrsql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                        myStrsql = myStrsql & " Values (" & q & ","
                                        myStrsql = myStrsql & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                        myStrsql = myStrsql & SqlParam(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                                        myStrsql = myStrsql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                        myStrsql = myStrsql & SqlParam(TxtTimes.Text) & ","
                                        myStrsql = myStrsql & "'" & Name & "',"
                                        myStrsql = myStrsql & SqlParam(TxtDocno.Text) & ","
                                        myStrsql = myStrsql & "'" & ShowFormText(Text) & "',"
                                        myStrsql = myStrsql & "'',"
                                        myStrsql = myStrsql & "'',"
                                        myStrsql = myStrsql & "0.0,"
                                        myStrsql = myStrsql & "0.0,"
                                        myStrsql = myStrsql & "0.0,"
                                        myStrsql = myStrsql & "'',"
                                        myStrsql = myStrsql & "0,"
                                        myStrsql = myStrsql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        myStrsql = myStrsql & "" & cqty & ","
                                        myStrsql = myStrsql & "" & cc & ","
                                        myStrsql = myStrsql & SqlParam(myUserCode) & ","
                                        myStrsql = myStrsql & "0.0)"

                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = myStrsql
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With

                                    ElseIf GridView.GetFocusedRowCellValue("SNtype") = "F" Then

                                        ' Checking Lot
                                        db = 0
                                        ' For a lot line, db counts the chosen lots and cc sums
                                        ' their Lotquan. Both are compared with the line below.
                                        cc = 0
                                        For db1 = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1
                                            If GridView.GetFocusedRowCellValue("Item") = myDsSaleLot.Tables("Salelotno").Rows(db1)("Item") Then
                                                db = db + 1
                                                cc = cc + myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotquan")
                                            End If
                                        Next

                                        If db = 0 Then
                                            MessageBox.Show(mWarningMsg14, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Exit Sub
                                        End If

                                        ' The lot quantities must add up to the line's Quan. For
                                        ' example, lots of 2 and 3 against Quan 6 show a warning,
                                        ' set Quan to 5 in the grid and stop, so the user must
                                        ' save again.
                                        If cc <> GridView.GetFocusedRowCellValue("Quan") Then
                                            MessageBox.Show(mWarningMsg17, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), cc)
                                            Exit Sub
                                        End If

                                        If myDsSaleLot.Tables("Salelotno").Rows.Count > 0 Then

                                            For db1 = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1
                                                If GridView.GetFocusedRowCellValue("Item") = myDsSaleLot.Tables("Salelotno").Rows(db1)("Item") Then

                                                    remainmoney = 0

                                                    myCmd.Parameters.Clear()
                                                    ' The lot's remaining quantity is read from the
                                                    ' Stcard in-row whose Inseries is the lot number,
                                                    ' and only the first returned row is used.
                                                    myStrsql = "Select Lotremain From Stcard  "
                                                    myStrsql = myStrsql & "  Where Stcode =" & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                    myStrsql = myStrsql & " And Inseries =" & SqlParam(myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotno")) & " "

                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = myStrsql
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        mySqldr = .ExecuteReader
                                                    End With

                                                    With mySqldr
                                                        .Read()
                                                        If .HasRows = True Then
                                                            If IsDBNull(mySqldr.Item("Lotremain")) = False Then
                                                                ' If no row is found or Lotremain is NULL,
                                                                ' remainmoney stays 0, so any positive Lotquan fails
                                                                ' the check below.
                                                                remainmoney = mySqldr.Item("Lotremain")

                                                            End If
                                                        End If
                                                    End With
                                                    mySqldr.Close()

                                                    ' Taking more than the lot holds stops the save. For
                                                    ' example, Lotremain 3 and Lotquan 4 give -1 and the
                                                    ' lot number is shown.
                                                    If remainmoney - myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotquan") < 0 Then
                                                        MessageBox.Show(mWarningMsg16 & " Lot: " & myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotno"), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                        Exit Sub
                                                    End If

                                                    ' Each lot gets its own out row. Outstock, Outcost
                                                    ' and Outsumcost come from the lot row, and
                                                    ' Refstcarditem is 0.
                                                    q = q + 1
                                                    myCmd.Parameters.Clear()
                                                    myStrsql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                    myStrsql = myStrsql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                    myStrsql = myStrsql & " Values (" & q & ","
                                                    myStrsql = myStrsql & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                    myStrsql = myStrsql & SqlParam(myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotlocation")) & ","
                                                    myStrsql = myStrsql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                                    myStrsql = myStrsql & SqlParam(TxtTimes.Text) & ","
                                                    myStrsql = myStrsql & "'" & Name & "',"
                                                    myStrsql = myStrsql & SqlParam(TxtDocno.Text) & ","
                                                    myStrsql = myStrsql & "'" & ShowFormText(Text) & "',"
                                                    myStrsql = myStrsql & "'',"
                                                    myStrsql = myStrsql & "'',"
                                                    myStrsql = myStrsql & "0.0,"
                                                    myStrsql = myStrsql & "0.0,"
                                                    myStrsql = myStrsql & "0.0,"
                                                    myStrsql = myStrsql & SqlParam(myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotno")) & ","
                                                    myStrsql = myStrsql & "" & 0 & ","
                                                    myStrsql = myStrsql & "" & myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotquan") & ","
                                                    myStrsql = myStrsql & "" & myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotcost") & ","
                                                    myStrsql = myStrsql & "" & myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotsumcost") & ","
                                                    myStrsql = myStrsql & SqlParam(myUserCode) & ","
                                                    myStrsql = myStrsql & "0.0)"

                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = myStrsql
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                    End With

                                                    ' Taking exactly the rest of a lot closes it with
                                                    ' SNstatus 'N'. Otherwise the new balance is stored
                                                    ' with status 'Y'. For example, remaining 4 and
                                                    ' taking 4 gives 0 and 'N', while remaining 10 and
                                                    ' taking 4 gives 6 and 'Y'.
                                                    If remainmoney - myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotquan") = 0 Then
                                                        myCmd.Parameters.Clear()
                                                        ' The balance is written with invariant culture, so
                                                        ' the decimal separator is always a point.
                                                        myStrsql = "Update Stcard Set Lotremain=" & CDec(remainmoney - myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                                                        myStrsql = myStrsql & "SNstatus='N' "
                                                        myStrsql = myStrsql & " Where Stcode =" & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                        myStrsql = myStrsql & " And Inseries =" & SqlParam(myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotno")) & " "

                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = myStrsql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With

                                                    Else
                                                        myCmd.Parameters.Clear()
                                                        myStrsql = "Update Stcard Set Lotremain=" & CDec(remainmoney - myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                                                        myStrsql = myStrsql & "SNstatus='Y' "
                                                        myStrsql = myStrsql & "  Where Stcode =" & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                        myStrsql = myStrsql & " And Inseries =" & SqlParam(myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotno")) & " "

                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = myStrsql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With

                                                    End If

                                                    myCmd.Parameters.Clear()
                                                    ' The chosen lot is also saved against the sale
                                                    ' document with its price, cost, discount and
                                                    ' amount.
                                                    myStrsql = "Insert Into Salelotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotprice,Lotsumprice,Lotcost,Lotsumcost,Lotreducemoney,Lotamount) "
                                                    myStrsql = myStrsql & " Values (" & SqlParam(TxtDocno.Text) & ","
                                                    myStrsql = myStrsql & "" & myDsSaleLot.Tables("Salelotno").Rows(db1)("Item") & ","
                                                    myStrsql = myStrsql & SqlParam(myDsSaleLot.Tables("Salelotno").Rows(db1)("Stcode")) & ","
                                                    myStrsql = myStrsql & SqlParam(myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotno")) & ","
                                                    myStrsql = myStrsql & SqlParam(myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotlocation")) & ","
                                                    myStrsql = myStrsql & "" & myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotquan") & ","
                                                    myStrsql = myStrsql & "" & myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotprice") & ","
                                                    myStrsql = myStrsql & "" & myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotsumprice") & ","
                                                    myStrsql = myStrsql & "" & myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotcost") & ","
                                                    myStrsql = myStrsql & "" & myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotsumcost") & ","
                                                    myStrsql = myStrsql & "" & myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotreducemoney") & ","
                                                    myStrsql = myStrsql & "" & myDsSaleLot.Tables("Salelotno").Rows(db1)("Lotamount") & ")"

                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = myStrsql
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                    End With

                                                End If
                                            Next
                                        End If
                                    End If

                                End If

                                ' ***

                                db = 0
                            End If

                        End If

                        ' The focus advances for every grid row, including skipped blank ones, so
                        ' that it stays aligned with k.
                        GridView.MoveNext()
                    Next

                    ' Insert Saledetail SN
                    For db = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1
                        ' Every serial row in the table with non-empty SN text is saved against
                        ' this document, whether or not its line was processed above.
                        If Trim(myDsSaleSN.Tables("mySN").Rows(db)("SN")).Length > 0 Then

                            myCmd.Parameters.Clear()
                            myStrsql = "Insert Into SaleSN(Docno,Item,SN,SNLocation,Stcarditem)"
                            myStrsql = myStrsql & " Values (" & SqlParam(TxtDocno.Text) & ","
                            myStrsql = myStrsql & "" & myDsSaleSN.Tables("mySN").Rows(db)("Item") & ","
                            myStrsql = myStrsql & SqlParam(myDsSaleSN.Tables("mySN").Rows(db)("SN")) & ","
                            myStrsql = myStrsql & SqlParam(myDsSaleSN.Tables("mySN").Rows(db)("SNLocation")) & ","
                            myStrsql = myStrsql & "" & myDsSaleSN.Tables("mySN").Rows(db)("Stcarditem") & ")"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = myStrsql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With

                        End If
                    Next

                    ' Payment rows are saved only for sale type "1". A row is used only when its
                    ' Refdoc equals the final document number.
                    If Mid(ComboSaletype.Text, 1, 1) = "1" Then
                        For db = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                            If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(db)("Refdoc") Then

                                ' The Cashhead row is written only when the matching payment row
                                ' is the first row in the table. Its total, comments and person
                                ' fields come from that row.
                                If db = 0 Then
                                    myCmd.Parameters.Clear()
                                    myStrsql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                                    myStrsql = myStrsql & " Comments,Personcode,Personname,Usercode,BranchNo) "
                                    myStrsql = myStrsql & "Values ('" & Name & "',"
                                    myStrsql = myStrsql & "'" & ShowFormText(Text) & "',"
                                    myStrsql = myStrsql & SqlParam(TxtDocno.Text) & ","
                                    myStrsql = myStrsql & "'1',"
                                    myStrsql = myStrsql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                    myStrsql = myStrsql & SqlParam(myRoundcode) & ","
                                    myStrsql = myStrsql & SqlParam(myMachineNo) & ","
                                    myStrsql = myStrsql & "" & myDsCash.Tables("View_cash").Rows(db)("Totalcashmoney") & ","
                                    myStrsql = myStrsql & SqlParam(myDsCash.Tables("View_cash").Rows(db)("Comments")) & ","
                                    myStrsql = myStrsql & SqlParam(myDsCash.Tables("View_cash").Rows(db)("Personcode")) & ","
                                    myStrsql = myStrsql & SqlParam(myDsCash.Tables("View_cash").Rows(db)("Personname")) & ","
                                    myStrsql = myStrsql & SqlParam(myUserCode) & ","
                                    myStrsql = myStrsql & SqlParam(myBranchNo) & ")"

                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = myStrsql
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                End If

                                myCmd.Parameters.Clear()
                                ' One Cashdetail row is written for each matching payment row,
                                ' keyed by the row's own Item.
                                myStrsql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                                myStrsql = myStrsql & "Values ('" & Name & "',"
                                myStrsql = myStrsql & SqlParam(TxtDocno.Text) & ","
                                myStrsql = myStrsql & "" & myDsCash.Tables("View_cash").Rows(db)("Item") & ","
                                myStrsql = myStrsql & SqlParam(myDsCash.Tables("View_cash").Rows(db)("Paytype")) & ","
                                myStrsql = myStrsql & SqlParam(myDsCash.Tables("View_cash").Rows(db)("Part")) & ","
                                myStrsql = myStrsql & SqlParam(myDsCash.Tables("View_cash").Rows(db)("Accnumber")) & ","
                                ' Accdays is converted with CDate before formatting, so a value
                                ' that cannot be read as a date raises an exception and rolls the
                                ' save back.
                                myStrsql = myStrsql & "'" & CheckDate(CDate(myDsCash.Tables("View_cash").Rows(db)("Accdays"))) & "',"
                                myStrsql = myStrsql & "" & myDsCash.Tables("View_cash").Rows(db)("Cashmoney") & ","
                                myStrsql = myStrsql & SqlParam(myDsCash.Tables("View_cash").Rows(db)("Acccode")) & ")"

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = myStrsql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With


                            End If
                        Next

                    End If

                    ' A credit sale ("2") adds one receivable row for the customer.
                    If Mid(ComboSaletype.Text, 1, 1) = "2" Then


                        myCmd.Parameters.Clear()
                        ' The Arcard item number is the table-wide maximum plus one. For example,
                        ' an empty table gives 1 and a maximum of 57 gives 58.
                        myStrsql = "Select Max(Item) As Maxitem From Arcard "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = myStrsql
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With

                        With mySqldr
                            .Read()
                            x = 0
                            If .HasRows = True Then
                                If IsDBNull(mySqldr.Item("Maxitem")) = False Then
                                    x = mySqldr.Item("Maxitem")
                                End If

                            End If
                        End With

                        mySqldr.Close()

                        myCmd.Parameters.Clear()
                        myStrsql = "Insert Into Arcard (Arcode,Item,Days,Times,Refdoc,Taxdoc,Dateline,Part,"
                        myStrsql = myStrsql & " Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit,Status,Refarinvoice) "
                        myStrsql = myStrsql & "Values (" & SqlParam(TxtArcode.Text) & ","
                        myStrsql = myStrsql & "" & x + 1 & ","
                        myStrsql = myStrsql & "'" & CheckDate(TxtDays.DateTime) & "',"
                        myStrsql = myStrsql & SqlParam(TxtTimes.Text) & ","
                        myStrsql = myStrsql & SqlParam(TxtDocno.Text) & ","
                        myStrsql = myStrsql & SqlParam(TxtTaxdoc.Text) & ","
                        myStrsql = myStrsql & "'" & CheckDate(TxtDateline.DateTime) & "',"
                        myStrsql = myStrsql & "'" & ShowFormText(Text) & "',"
                        ' Totalmoney and Totalcredit both start at the amount still owed. Payment,
                        ' reduce and add start at 0, and Status starts at 'X'.
                        myStrsql = myStrsql & "" & TxtTotalremain.Value & ","
                        myStrsql = myStrsql & "0.0,"
                        myStrsql = myStrsql & "0.0,"
                        myStrsql = myStrsql & "0.0,"
                        myStrsql = myStrsql & "" & TxtTotalremain.Value & ","
                        myStrsql = myStrsql & "'X',"
                        myStrsql = myStrsql & "'')"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = myStrsql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With


                    End If
                    ' End Arcard

                End If

            End With


            ' Points redeemed in this sale are those on discount rows of Reducetype "3". The update
            ' subtracts them from the stored score, so points another terminal posted meanwhile
            ' stay. Example: Memberscore 500 and 120 redeemed leave 380. Without an Armember row
            ' the update matches no row.
            If Mid(ComboArmember.Text, 1, 1) = "Y" Then
                bo1 = 0
                For gc1 = 0 To myDsreduce.Tables("Salereduce").Rows.Count - 1
                    If myDsreduce.Tables("Salereduce").Rows(gc1)("Reducetype") = "3" Then
                        bo1 = bo1 + myDsreduce.Tables("Salereduce").Rows(gc1)("Reducerate")
                    End If
                Next

                x1 = 0
                myCmd.Parameters.Clear()
                myStrsql = "Select * From Armember Where Arcode =" & SqlParam(TxtArcode.Text) & " "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myStrsql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                With mySqldr
                    .Read()
                    If .HasRows = True Then
                        x1 = mySqldr.Item("Memberscore") - bo1
                    End If
                End With

                mySqldr.Close()

                myCmd.Parameters.Clear()
                myStrsql = "Update Armember Set "
                myStrsql = myStrsql & "Memberscore=Memberscore-(" & bo1 & ") "
                myStrsql = myStrsql & " Where Arcode =" & SqlParam(TxtArcode.Text) & " "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myStrsql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If

            ' Every discount row in the dataset is saved under the document number, including the
            ' type "3" point rows counted above.
            For gc1 = 0 To myDsreduce.Tables("Salereduce").Rows.Count - 1

                myCmd.Parameters.Clear()
                myStrsql = "Insert Into Salereduce(Docno,Item,Reducetype,Refreduce,Amountmoney,Reducerate,Reducemoney,Remainmoney)"
                myStrsql = myStrsql & " Values (" & SqlParam(TxtDocno.Text) & ","
                myStrsql = myStrsql & "" & myDsreduce.Tables("Salereduce").Rows(gc1)("Item") & ","
                myStrsql = myStrsql & SqlParam(myDsreduce.Tables("Salereduce").Rows(gc1)("Reducetype")) & ","
                myStrsql = myStrsql & SqlParam(myDsreduce.Tables("Salereduce").Rows(gc1)("Refreduce")) & ","
                myStrsql = myStrsql & "" & myDsreduce.Tables("Salereduce").Rows(gc1)("Amountmoney") & ","
                myStrsql = myStrsql & "" & myDsreduce.Tables("Salereduce").Rows(gc1)("Reducerate") & ","
                myStrsql = myStrsql & "" & myDsreduce.Tables("Salereduce").Rows(gc1)("Reducemoney") & ","
                myStrsql = myStrsql & "" & myDsreduce.Tables("Salereduce").Rows(gc1)("Remainmoney") & ")"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myStrsql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

            Next

            myCmd.Parameters.Clear()
            ' The log helper matching the provider receives the open connection, command and
            ' transaction, and records an "A" entry for this document.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select

            ' The customer's account code is left in myFormParameterStrD. It stays an empty string
            ' when the customer row is missing or Acccode is NULL.
            myFormParameterStrD = ""
            myCmd.Parameters.Clear()
            myStrsql = "Select * From Arcode Where Arcode=" & SqlParam(TxtArcode.Text) & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrsql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With


            With mySqldr
                .Read()
                If .HasRows = True Then
                    If IsDBNull(.Item("Acccode")) = False Then myFormParameterStrD = .Item("Acccode")
                End If
            End With

            mySqldr.Close()


            myCmd.Parameters.Clear()
            ' mCreditmoney is reset before the stock totals are recalculated for this document
            ' with the "CUT" mode inside the transaction.
            mCreditmoney = 0
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)

            ' AdditemFHD still runs before Commit, so a failure in it also undoes the whole save.
            AdditemFHD()

            ' Nothing written above becomes permanent until this point. Every earlier exit or
            ' exception leaves the database unchanged.
            myTr.Commit()
            myConn.Close()

            ' The member score is recalculated only after the commit, from the sale date,
            ' TxtTotalall and the sale type digit. It is not part of the transaction.
            If Mid(ComboArmember.Text, 1, 1) = "Y" Then
                CalcMemberscore(TxtArcode.Text, TxtDays.DateTime, TxtTotalall.Value, "Add", Mid(ComboSaletype.Text, 1, 1))
            End If
            GridView.MoveFirst()

            ' LinkToAccount also runs after the commit. An exception from it, or from
            ' CalcMemberscore, still reaches the Catch block, but the sale is already saved by
            ' then.
            LinkToAccount()
            If myClearText = "Y" Then
                ClearText()
            End If
            ' Both flags are cleared so that the next save keeps the typed numbers unless
            ' something sets them to "Y" again.
            mChkrundoc = "N"
            mChkruntax = "N"

        Catch ex As Exception

            ' The error text is added to the standard message so that the user sees the provider's
            ' reason.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Try
                ' Rollback is attempted and any error it raises is swallowed. Such an error occurs
                ' when the failure came after the commit or before a transaction existed.
                myTr.Rollback()
            Catch

            End Try

        Finally

            ' This runs on every path inside the Try, including each Exit Sub. It restores the
            ' window title for add mode and closes the connection.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()

        End Try

    End Sub

    Private Function SqlParam(ByVal value As Object) As String
        Dim p As IDbDataParameter = myCmd.CreateParameter()
        p.ParameterName = "@p" & myCmd.Parameters.Count
        ' Nothing and DBNull are stored as an empty string, and every other value is converted
        ' with CStr. A text column written through this helper therefore never receives NULL.
        p.Value = If(value Is Nothing OrElse IsDBNull(value), "", CStr(value))
        myCmd.Parameters.Add(p)
        ' OleDb takes only positional "?" markers, so each call's position in the statement must
        ' match the order in which parameters were added. SQL Server and MySQL use the named form.
        If myDatabasetype = 0 Then Return "?"
        Return p.ParameterName
    End Function

    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        ' Non-empty values are placed into the statement text directly, not bound, so the cell
        ' must hold numeric text. For example, 12.5 is inserted as 12.5.
        Return "" & value
    End Function


End Class
