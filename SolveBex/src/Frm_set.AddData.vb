' Saves a new set document: it checks the form, asks for confirmation, then writes everything in
' one database transaction on an OleDb, SQL Server or MySQL connection chosen by myDatabasetype.
' Inside the transaction it may draw the next document number, then inserts the Sethead header and
' a Stcard row that brings the finished set into stock. It then writes one Setdetail row per
' filled grid line and outgoing Stcard rows for the components taken, split by serial-number,
' plain or lot type. The form fields myConn, myCmd, myTr and mySqldr are shared with AddParam,
' which appends to myCmd.Parameters, so every statement clears the parameters before its SQL text
' is built. Stock totals, the audit log and AdditemFHD run before the single Commit, so any
' exception rolls the whole save back.
Imports MySql.Data.MySqlClient
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and runs every statement for one save. It reads the header controls, the focused rows
    ''' of GridView, the mySN serial table and the Setlotno lot table, and keeps them consistent
    ''' inside the transaction opened below.
    ''' </summary>
    Private Sub AddData()
        Dim x1 As Integer
        Dim myCheckSN As OleDbDataReader
        Dim myCheckSNTr As OleDbTransaction
        Dim myCheckSNSQL As SqlDataReader
        Dim myCheckSNSQLTr As SqlTransaction
        Dim myCheckSNMySQL As MySqlDataReader
        Dim myCheckSNMySQLTr As MySqlTransaction
        Dim j As Integer
        Dim k As Integer
        Dim i As Integer
        Dim mySumcost As Decimal
        Dim mySumlast As Decimal
        Dim mycost As Decimal
        Dim myReduce As Decimal
        Dim n As Integer
        Dim m As Integer
        Dim myQuan As Decimal

        Dim p As Integer
        Dim myLotremainqty As Decimal

        Dim Ex As Exception

        Dim h As Integer
        Dim y As Integer
        Dim mySqlstr As String
        Dim kk As Integer
        Dim myCheck As Integer

        ' A permission value of "N" ends the save before any check or database work.
        If mCanadd = "N" Then
            Exit Sub
        End If

        ' The document number, set code and set location are required. Each is trimmed, so text
        ' made only of spaces counts as empty.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Trim(TxtSetcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Trim(ComboSetLocationcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Only the first character of the SN-type combo is tested, so its entries must begin with
        ' their code letter. "Y" means serial-numbered and "F" means lot-tracked.
        If Mid(ComboSetSNtype.Text, 1, 1) = "Y" Then
            ' FuncChkSN runs before the blank test. For type "Y", its "Y" result blocks the save,
            ' even for a serial that is filled in.
            If FuncChkSN(TxtSetSN.Text) = "Y" Then
                MessageBox.Show(mWarningMsg10, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If Trim(TxtSetSN.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TxtSetSN.Focus()
                Exit Sub
            End If
        End If
        ' A lot-tracked set needs a lot number in TxtSetSN. This value is later stored as the
        ' Inseries of the set's incoming stock card row.
        If Mid(ComboSetSNtype.Text, 1, 1) = "F" Then
            If Trim(TxtSetSN.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg17, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TxtSetSN.Focus()
                Exit Sub
            End If
        End If

        ' k counts blank-Stcode rows from the top and is reset to 0 at the first filled row. It
        ' therefore stays above zero only when every row is blank. Example: rows "", "", "A1" give
        ' k = 1, 2, then 0, and the save goes on. Three blank rows give k = 3 and a warning.
        k = 0
        GridView.MoveFirst()
        For x1 = 0 To GridView.RowCount - 1
            ' A Nothing cell also equals "" under Visual Basic's late-bound string comparison, so
            ' empty new rows count as blank.
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                k = k + 1
            Else
                k = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        If k > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' An empty grid skips the loop above and leaves k at 0, so it needs this separate test. It
        ' shows the same message as an all-blank grid.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        ' A new connection and command are created on each save. AddParam reads myDatabasetype and
        ' myCmd, so this selection must happen before any SQL is built.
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
        mySqlstr = ""
        ' Every Exit Sub from here on still runs the Finally block. That block resets the form
        ' title and closes the connection without calling Commit.
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()

                .ConnectionString = myStrConn
                .Open()
            End With
            With myConn
                ' ReadCommitted is requested. Each command below attaches myTr, so all inserts and
                ' updates are committed or rolled back together.
                myTr = .BeginTransaction(IsolationLevel.ReadCommitted)
            End With

            ' Parameters.Clear resets the counter AddParam uses, so parameter names restart at @p0
            ' for each statement.
            myCmd.Parameters.Clear()
            ' AddParam is called while the string is being built. It adds the value to myCmd first
            ' and returns the placeholder that appears in the text.
            mySqlstr = "Select * From  Sethead Where Docno=" & AddParam(TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' Read is called before HasRows. HasRows reports whether the query returned any row,
            ' so one existing Sethead row with this number is enough to stop the save.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            myCmd.Parameters.Clear()
            ' Looks for an existing stock card row of the set item whose Inseries equals the
            ' serial or lot typed for the set.
            mySqlstr = "Select * From Stcard  "
            mySqlstr = mySqlstr & "  Where Stcode =" & AddParam(TxtSetcode.Text) & " "
            mySqlstr = mySqlstr & " And Inseries =" & AddParam(TxtSetSN.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' The duplicate test applies only when TxtSetSN is not blank. With no serial, the
            ' match on an empty Inseries is ignored.
            If mySqldr.HasRows = True AndAlso Trim(TxtSetSN.Text).Length > 0 Then
                MessageBox.Show(mWarningMsg18 & " Lot: " & TxtSetSN.Text, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TxtSetSN.Focus()
                Exit Sub
            End If
            mySqldr.Close()

            ' The number is drawn only when both flags are "Y". mChkrundoc is set back to "N"
            ' after a successful commit.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    myCmd.Parameters.Clear()
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    mySqlstr = "Update Docno Set Setdocrun=Setdocrun Where BranchNo = " & AddParam(myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySqlstr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    myCmd.Parameters.Clear()
                    ' Reads the branch's prefix and current run after the row lock taken by the
                    ' update above.
                    mySqlstr = "Select * From Docno Where BranchNo = " & AddParam(myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySqlstr
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The number is the trimmed Setdocref, followed by the branch number and a
                        ' dash when myWorkBranch is "Y", then RunDigit of the run plus one.
                        ' Example: prefix "ST", branch "01" and run 41 give "ST" & "01-" &
                        ' RunDigit(42).
                        If myWorkBranch = "Y" Then
                            TxtDocno.Text = Trim(mySqldr.Item("Setdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Setdocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr.Item("Setdocref")) & RunDigit(mySqldr.Item("Setdocrun") + 1)
                        End If
                        ' The stored run moves up by exactly one, matching the number just shown.
                        ' y is concatenated into the update text as a literal, not passed as a
                        ' parameter.
                        y = mySqldr.Item("Setdocrun")
                        y = y + 1
                        mySqldr.Close()

                        myCmd.Parameters.Clear()
                        ' If the branch has no Docno row, this update is never reached and
                        ' TxtDocno keeps what the user typed.
                        mySqlstr = "Update Docno Set Setdocrun=" & y & " Where BranchNo = " & AddParam(myBranchNo) & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySqlstr
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If


            ' Header row. Date, time, project, set fields and quantities come straight from the
            ' controls, and the location name is passed through GetLocation.
            myCmd.Parameters.Clear()
            mySqlstr = "Insert Into Sethead (Docno,Days,Times,Projectcode,Projectdes,Setcode,Setdes,Setgroupcode,Setitem,Setusecount,Setcut,"
            mySqlstr = mySqlstr & "Setlocationcode,Setcuttype,Setcosttype,Setminus,SetSNtype,SetSN,Setinputquan,Setquan,Setcost,Totalsetcost,Comments,Usercode,BranchNo) "
            mySqlstr = mySqlstr & "Values (" & AddParam(TxtDocno.Text) & ","
            mySqlstr = mySqlstr & AddParam(CheckDate(TxtDays.DateTime)) & ","
            mySqlstr = mySqlstr & AddParam(TxtTimes.Text) & ","
            mySqlstr = mySqlstr & AddParam(TxtProjectcode.Text) & ","
            mySqlstr = mySqlstr & AddParam(TxtProjectdes.Text) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetcode.Text) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetdes.Text) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetgroupcode.Text) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetitem.Value) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetusecount.Text) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetcut.Value) & ","
            mySqlstr = mySqlstr & AddParam(GetLocation(ComboSetLocationcode.Text)) & ","
            ' Only the first character of the cut, cost, minus and SN-type combos is stored, so
            ' the combo entries must start with their code letter.
            mySqlstr = mySqlstr & AddParam(Mid(ComboSetcuttype.Text, 1, 1)) & ","
            mySqlstr = mySqlstr & AddParam(Mid(ComboSetcosttype.Text, 1, 1)) & ","
            mySqlstr = mySqlstr & AddParam(Mid(ComboSetminus.Text, 1, 1)) & ","
            mySqlstr = mySqlstr & AddParam(Mid(ComboSetSNtype.Text, 1, 1)) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetSN.Text) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetinputquan.Value) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetquan.Value) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetcost.Value) & ","
            mySqlstr = mySqlstr & AddParam(TxtTotalsetcost.Value) & ","
            mySqlstr = mySqlstr & AddParam(TxtComments.Text) & ","
            mySqlstr = mySqlstr & AddParam(myUserCode) & ","
            mySqlstr = mySqlstr & AddParam(myBranchNo) & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' m becomes one more than the highest Stcarditem in the table, or 1 when the table is
            ' empty and MAX returns NULL. Each later Stcard insert in this save adds 1 first.
            ' Example: a maximum of 120 gives the set row 121 and the components 122, 123 and so
            ' on.
            m = 0
            myCmd.Parameters.Clear()
            mySqlstr = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("MaxStcarditem")) Then
                    m = mySqldr.Item("MaxStcarditem")
                End If
            End If
            mySqldr.Close()
            m = m + 1


            myCmd.Parameters.Clear()
            ' Incoming row for the finished set. Instock and Lotremain both take the input
            ' quantity, Incost and Insumcost take the unit and total set cost, and every Out
            ' column is zero or empty.
            mySqlstr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
            mySqlstr = mySqlstr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
            mySqlstr = mySqlstr & " Values (" & m & ","
            mySqlstr = mySqlstr & AddParam(TxtSetcode.Text) & ","
            mySqlstr = mySqlstr & AddParam(GetLocation(ComboSetLocationcode.Text)) & ","
            mySqlstr = mySqlstr & AddParam(CheckDate(TxtDays.DateTime)) & ","
            mySqlstr = mySqlstr & AddParam(TxtTimes.Text) & ","
            ' Srcdoc holds the form name, Refdoc the document number and Part the form caption
            ' through ShowFormText. Every stock card row of this save carries these three values,
            ' so the rows can be traced back to this document.
            mySqlstr = mySqlstr & AddParam(Me.Name) & ","
            mySqlstr = mySqlstr & AddParam(TxtDocno.Text) & ","
            mySqlstr = mySqlstr & AddParam(ShowFormText(Me.Text)) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetSN.Text) & ","
            ' SNstatus is written as the literal 'Y', which marks the new set row as available
            ' stock.
            mySqlstr = mySqlstr & "'Y',"
            mySqlstr = mySqlstr & AddParam(TxtSetinputquan.Value) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetcost.Value) & ","
            mySqlstr = mySqlstr & AddParam(TxtTotalsetcost.Value) & ","
            mySqlstr = mySqlstr & "'',"
            mySqlstr = mySqlstr & "0.0,"
            mySqlstr = mySqlstr & "0.0,"
            mySqlstr = mySqlstr & "0.0,"
            mySqlstr = mySqlstr & "0.0,"
            mySqlstr = mySqlstr & AddParam(myUserCode) & ","
            mySqlstr = mySqlstr & AddParam(TxtSetinputquan.Value) & ")"


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The grid is walked by moving the focused row, because every cell read uses
            ' GetFocusedRowCellValue. MoveFirst must come before the loop, and MoveNext must run
            ' once per pass.
            GridView.MoveFirst()
            For j = 0 To GridView.RowCount - 1
                ' Rows with a blank Stcode get no Setdetail row and no stock movement.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then

                    ' Each filled row gets a Setdetail row. It takes Item, codes, descriptions and
                    ' quantities as they stand, and the first letter of the Cuttype, Costtype,
                    ' Stminus, SNtype and SNshow cells.
                    myCmd.Parameters.Clear()
                    mySqlstr = "Insert Into Setdetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    mySqlstr = mySqlstr & " Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Cost,Sumcost)"
                    mySqlstr = mySqlstr & " Values (" & AddParam(TxtDocno.Text) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Item")) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Stdes")) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Stgroupcode")) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Usecount")) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                    mySqlstr = mySqlstr & AddParam(Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
                    mySqlstr = mySqlstr & AddParam(Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
                    mySqlstr = mySqlstr & AddParam(Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
                    mySqlstr = mySqlstr & AddParam(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    mySqlstr = mySqlstr & AddParam(Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Quan")) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Cost")) & ","
                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Sumcost")) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySqlstr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    ' A Stcode of "-" still gets its Setdetail row above, but it causes no stock
                    ' movement.
                    If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                        kk = 0
                        ' This test and the SNtype tests below compare the whole cell value. They
                        ' match only when the cell holds exactly "Y", "N" or "F", not just a value
                        ' that starts with that letter.
                        If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then 'ตัดสต๊อกใน SET
                            If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                ' kk counts the serial numbers picked for this grid line. mySN
                                ' rows are tied to grid lines by the Item value.
                                For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                    If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(i).Item("Item") Then
                                        kk = kk + 1
                                    End If
                                Next
                                ' A serial-numbered component with no chosen serial stops the
                                ' save. Rows already written in the transaction are never
                                ' committed, because the Finally block closes the connection
                                ' without Commit.
                                If kk = 0 Then
                                    MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If

                                If myDataset.Tables("mySN").Rows.Count > 0 Then
                                    ' Each chosen serial for this line produces one outgoing stock
                                    ' card row and one status update.
                                    For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(i).Item("Item") Then
                                            m = m + 1

                                            myCmd.Parameters.Clear()
                                            ' In this row, Inseries, SNstatus and the In columns
                                            ' are empty or zero. Outseries holds the serial,
                                            ' Refstcarditem holds the Stcarditem of the row it
                                            ' came from, and the location comes from the serial's
                                            ' SNLocation.
                                            mySqlstr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            mySqlstr = mySqlstr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            mySqlstr = mySqlstr & " Values (" & m & ","
                                            mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                            mySqlstr = mySqlstr & AddParam(myDataset.Tables("mySN").Rows(i).Item("SNLocation")) & ","
                                            mySqlstr = mySqlstr & AddParam(CheckDate(TxtDays.DateTime)) & ","
                                            mySqlstr = mySqlstr & AddParam(TxtTimes.Text) & ","
                                            mySqlstr = mySqlstr & AddParam(Me.Name) & ","
                                            mySqlstr = mySqlstr & AddParam(TxtDocno.Text) & ","
                                            mySqlstr = mySqlstr & AddParam(ShowFormText(Me.Text)) & ","
                                            mySqlstr = mySqlstr & "'',"
                                            mySqlstr = mySqlstr & "'',"
                                            mySqlstr = mySqlstr & "0.0,"
                                            mySqlstr = mySqlstr & "0.0,"
                                            mySqlstr = mySqlstr & "0.0,"
                                            mySqlstr = mySqlstr & AddParam(myDataset.Tables("mySN").Rows(i).Item("SN")) & ","
                                            mySqlstr = mySqlstr & AddParam(myDataset.Tables("mySN").Rows(i).Item("Stcarditem")) & ","
                                            ' One unit leaves per serial, so Outcost and
                                            ' Outsumcost both take the line's Cost.
                                            mySqlstr = mySqlstr & "" & 1 & ","
                                            mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Cost")) & ","
                                            mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Cost")) & ","
                                            mySqlstr = mySqlstr & AddParam(myUserCode) & ","
                                            mySqlstr = mySqlstr & "0.0)"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mySqlstr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With

                                            myCmd.Parameters.Clear()
                                            ' Marks the source row SNstatus 'N'. The match uses
                                            ' Stcode, serial and Stcarditem together, so only the
                                            ' exact row the serial was picked from changes.
                                            mySqlstr = "Update Stcard Set SNstatus='N' Where Stcode =" & AddParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                            mySqlstr = mySqlstr & " And Inseries =" & AddParam(myDataset.Tables("mySN").Rows(i).Item("SN")) & " And Stcarditem=" & AddParam(myDataset.Tables("mySN").Rows(i).Item("Stcarditem"))

                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mySqlstr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With


                                        End If
                                    Next
                                End If

                            Else
                                ' A plain component leaves in a single stock card row for the
                                ' whole line. Its cost is lowered by the line's Reduceitemmoney.
                                If GridView.GetFocusedRowCellValue("SNtype") = "N" Then

                                    myReduce = GridView.GetFocusedRowCellValue("Reduceitemmoney") 'หาจำนวนที่ลดจากราคา Min
                                    mycost = GridView.GetFocusedRowCellValue("Cost")
                                    mySumlast = GridView.GetFocusedRowCellValue("Sumcost")

                                    mySumcost = mySumlast
                                    ' The first assignment is overwritten at once, so the total
                                    ' becomes Sumcost minus the reduction. Example: Sumcost 500
                                    ' and a reduction of 50 give 450.
                                    mySumcost = mySumlast - myReduce
                                    ' The unit cost is that total divided by Stquan. Example: 450
                                    ' / 3 gives 150. A Stquan of zero raises an exception here,
                                    ' and the Catch rolls the save back.
                                    mycost = mySumcost / GridView.GetFocusedRowCellValue("Stquan")

                                    ' The counter is raised before the insert, so this row takes
                                    ' the next free Stcarditem after the rows written earlier.
                                    m = m + 1

                                    myCmd.Parameters.Clear()
                                    ' Outgoing row at the grid line's location: Outstock is
                                    ' Stquan, Outcost the reduced unit cost, and Outsumcost the
                                    ' reduced total. Refstcarditem is 0 because no single source
                                    ' row is referred to.
                                    mySqlstr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                    mySqlstr = mySqlstr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                    mySqlstr = mySqlstr & " Values (" & m & ","
                                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                                    mySqlstr = mySqlstr & AddParam(CheckDate(TxtDays.DateTime)) & ","
                                    mySqlstr = mySqlstr & AddParam(TxtTimes.Text) & ","
                                    mySqlstr = mySqlstr & AddParam(Me.Name) & ","
                                    mySqlstr = mySqlstr & AddParam(TxtDocno.Text) & ","
                                    mySqlstr = mySqlstr & AddParam(ShowFormText(Me.Text)) & ","
                                    mySqlstr = mySqlstr & "'',"
                                    mySqlstr = mySqlstr & "'',"
                                    mySqlstr = mySqlstr & "0.0,"
                                    mySqlstr = mySqlstr & "0.0,"
                                    mySqlstr = mySqlstr & "0.0,"
                                    mySqlstr = mySqlstr & "'',"
                                    mySqlstr = mySqlstr & "0,"
                                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                    mySqlstr = mySqlstr & AddParam(mycost) & ","
                                    mySqlstr = mySqlstr & AddParam(mySumcost) & ","
                                    mySqlstr = mySqlstr & AddParam(myUserCode) & ","
                                    mySqlstr = mySqlstr & "0.0)"

                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySqlstr
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                Else
                                    ' A lot-tracked component is taken from the lots listed for
                                    ' this line in the Setlotno table, matched by Item.
                                    If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                        n = 0
                                        myQuan = 0
                                        ' n counts the lots listed for the line, and myQuan adds
                                        ' up their Lotquan.
                                        For i = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                                            If GridView.GetFocusedRowCellValue("Item") = myDsStLot.Tables("Setlotno").Rows(i).Item("Item") Then
                                                n = n + 1
                                                myQuan = myQuan + myDsStLot.Tables("Setlotno").Rows(i).Item("Lotquan")
                                            End If
                                        Next
                                        ' A lot-tracked line with no lots listed stops the save
                                        ' before any of its lots are written.
                                        If n = 0 Then
                                            MessageBox.Show(mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                            Exit Sub
                                        End If
                                        ' The lot total must equal the line's Quan, not Stquan.
                                        ' Example: lots of 3 and 2 against a Quan of 6 fail.
                                        If myQuan <> GridView.GetFocusedRowCellValue("Quan") Then
                                            MessageBox.Show(mWarningMsg15, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                            ' After the warning, the line's Quan is set to the lot
                                            ' total. Saving again can then pass this check.
                                            GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), myQuan)
                                            Exit Sub
                                        End If
                                        If myDsStLot.Tables("Setlotno").Rows.Count > 0 Then
                                            For i = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                                                If GridView.GetFocusedRowCellValue("Item") = myDsStLot.Tables("Setlotno").Rows(i).Item("Item") Then
                                                    ' myLotremainqty starts at 0 for each lot. If the
                                                    ' lot has no stock card row, or its Lotremain is
                                                    ' NULL, any positive Lotquan fails the check below.
                                                    myLotremainqty = 0
                                                    myCmd.Parameters.Clear()
                                                    mySqlstr = "Select Lotremain From Stcard  "
                                                    mySqlstr = mySqlstr & "  Where Stcode =" & AddParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                    mySqlstr = mySqlstr & " And Inseries =" & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotno")) & " "
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = mySqlstr
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        mySqldr = .ExecuteReader
                                                    End With
                                                    mySqldr.Read()
                                                    ' The lot's remaining quantity is read inside the
                                                    ' transaction, so amounts taken from the same lot
                                                    ' earlier in this save are already counted.
                                                    If mySqldr.HasRows = True Then
                                                        If Not IsDBNull(mySqldr.Item("Lotremain")) Then
                                                            myLotremainqty = mySqldr.Item("Lotremain")
                                                        End If
                                                    End If
                                                    mySqldr.Close()

                                                    ' A lot cannot go below zero. Example: 3 remaining
                                                    ' against 4 requested stops the save and shows the
                                                    ' lot number.
                                                    If (myLotremainqty - myDsStLot.Tables("Setlotno").Rows(i).Item("Lotquan")) < 0 Then
                                                        MessageBox.Show(mWarningMsg14 & " Lot: " & myDsStLot.Tables("Setlotno").Rows(i).Item("Lotno"), "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                        Exit Sub
                                                    End If

                                                    m = m + 1

                                                    myCmd.Parameters.Clear()
                                                    mySqlstr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                    mySqlstr = mySqlstr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                    ' Outgoing row for this lot: Outseries is the lot
                                                    ' number, Refstcarditem is 0, Outstock is Lotquan,
                                                    ' and the costs are the lot's Lotcost and
                                                    ' Lotsumcost. The location is the lot's Lotlocation.
                                                    mySqlstr = mySqlstr & " Values (" & m & ","
                                                    mySqlstr = mySqlstr & AddParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotlocation")) & ","
                                                    mySqlstr = mySqlstr & AddParam(CheckDate(TxtDays.DateTime)) & ","
                                                    mySqlstr = mySqlstr & AddParam(TxtTimes.Text) & ","
                                                    mySqlstr = mySqlstr & AddParam(Me.Name) & ","
                                                    mySqlstr = mySqlstr & AddParam(TxtDocno.Text) & ","
                                                    mySqlstr = mySqlstr & AddParam(ShowFormText(Me.Text)) & ","
                                                    mySqlstr = mySqlstr & "'',"
                                                    mySqlstr = mySqlstr & "'',"
                                                    mySqlstr = mySqlstr & "0.0,"
                                                    mySqlstr = mySqlstr & "0.0,"
                                                    mySqlstr = mySqlstr & "0.0,"
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotno")) & ","
                                                    mySqlstr = mySqlstr & "" & 0 & ","
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotquan")) & ","
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotcost")) & ","
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotsumcost")) & ","
                                                    mySqlstr = mySqlstr & AddParam(myUserCode) & ","
                                                    mySqlstr = mySqlstr & "0.0)"

                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = mySqlstr
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                    End With

                                                    ' A lot used up exactly gets Lotremain 0 and
                                                    ' SNstatus 'N'. Any other result keeps SNstatus 'Y'.
                                                    ' Example: 10 remaining minus 4 leaves 6 and stays
                                                    ' 'Y'. 4 minus 4 leaves 0 and becomes 'N'.
                                                    If (myLotremainqty - myDsStLot.Tables("Setlotno").Rows(i).Item("Lotquan")) = 0 Then
                                                        myCmd.Parameters.Clear()
                                                        mySqlstr = "Update Stcard Set Lotremain=" & AddParam(myLotremainqty - myDsStLot.Tables("Setlotno").Rows(i).Item("Lotquan")) & " ,"
                                                        mySqlstr = mySqlstr & "SNstatus='N' "
                                                        mySqlstr = mySqlstr & " Where Stcode =" & AddParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                        mySqlstr = mySqlstr & " And Inseries =" & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotno")) & " "

                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mySqlstr
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With
                                                    Else
                                                        myCmd.Parameters.Clear()
                                                        ' The update matches Stcode and Inseries only, so
                                                        ' every stock card row of that item carrying this
                                                        ' lot number receives the new remainder.
                                                        mySqlstr = "Update Stcard Set Lotremain=" & AddParam(myLotremainqty - myDsStLot.Tables("Setlotno").Rows(i).Item("Lotquan")) & ", "
                                                        mySqlstr = mySqlstr & "SNstatus='Y' "
                                                        mySqlstr = mySqlstr & "  Where Stcode =" & AddParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                        mySqlstr = mySqlstr & " And Inseries =" & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotno")) & " "

                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mySqlstr
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With
                                                    End If

                                                    ' Records the lot used against this document,
                                                    ' copying the Setlotno row's item, code, location,
                                                    ' quantity and costs.
                                                    myCmd.Parameters.Clear()
                                                    mySqlstr = "Insert Into Setlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost) "
                                                    mySqlstr = mySqlstr & " Values (" & AddParam(TxtDocno.Text) & ","
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Item")) & ","
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Stcode")) & ","
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotno")) & ","
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotlocation")) & ","
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotquan")) & ","
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotcost")) & ","
                                                    mySqlstr = mySqlstr & AddParam(myDsStLot.Tables("Setlotno").Rows(i).Item("Lotsumcost")) & ")"

                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = mySqlstr
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                    End With

                                                End If
                                            Next
                                        End If
                                    End If
                                End If

                            End If

                        End If
                        kk = 0
                    End If
                End If

                ' MoveNext runs for blank and skipped rows too, so the loop counter and the
                ' focused row stay in step.
                GridView.MoveNext()
            Next

            ' Every mySN row with a non-blank serial is saved to SetSN under this document,
            ' whatever grid line it belongs to.
            For j = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If Trim(myDataset.Tables("mySN").Rows(j).Item("SN")).Length > 0 Then
                    myCmd.Parameters.Clear()
                    mySqlstr = "Insert Into SetSN(Docno,Item,SN,SNLocation,Stcarditem)"
                    mySqlstr = mySqlstr & " Values (" & AddParam(TxtDocno.Text) & ","
                    mySqlstr = mySqlstr & AddParam(myDataset.Tables("mySN").Rows(j).Item("Item")) & ","
                    mySqlstr = mySqlstr & AddParam(myDataset.Tables("mySN").Rows(j).Item("SN")) & ","
                    mySqlstr = mySqlstr & AddParam(myDataset.Tables("mySN").Rows(j).Item("SNLocation")) & ","
                    mySqlstr = mySqlstr & AddParam(myDataset.Tables("mySN").Rows(j).Item("Stcarditem")) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySqlstr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next

            ' The parameters are cleared before UpdateStockTotal is called. It receives the
            ' document number, "CUT" and the open transaction, after all stock card rows are
            ' written.
            myCmd.Parameters.Clear()
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)

            ' The log writer matches the database type and gets the same connection, command and
            ' transaction, with action "A". A logging failure therefore rolls back the whole save.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select

            ' mCreditmoney is reset and AdditemFHD runs before Commit, so an exception in it also
            ' reaches the Catch and rolls back.
            mCreditmoney = 0
            AdditemFHD()


            ' Commit is the only point where the rows written above become permanent.
            myTr.Commit()
            myConn.Close()

            GridView.MoveFirst()
            ' Clearing the form is optional, controlled by myClearText. mChkrundoc is reset
            ' whichever way it goes, so the next save will not draw a number unless the flag is
            ' set again.
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"

        Catch Ex1 As Exception
            ' The error text is shown before the rollback is tried.
            MessageBox.Show(mErrorMsg + Ex1.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The empty Catch around Rollback keeps a failed rollback from raising a second
            ' exception over the message already shown.
            Try
                myTr.Rollback()
            Catch
            End Try
            Exit Sub
        Finally
            ' Runs on every exit from the Try, including the validation Exit Subs. It restores the
            ' title in Add mode and closes the connection, which is a no-op when it is already
            ' closed.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a value to myCmd as a new parameter and returns the placeholder to concatenate into the
    ''' SQL text. Nothing is stored as DBNull.Value.
    ''' </summary>
    Private Function AddParam(ByVal value As Object) As String
        Dim prm As Object = myCmd.CreateParameter()
        ' The name comes from the current parameter count. Example: after a Clear, three calls
        ' give @p0, @p1 and @p2, so every statement must clear the parameters before its first
        ' call.
        Dim prmName As String = "@p" & myCmd.Parameters.Count
        prm.ParameterName = prmName
        If value Is Nothing Then
            prm.Value = DBNull.Value
        Else
            prm.Value = value
        End If
        myCmd.Parameters.Add(prm)
        ' OleDb uses positional "?" markers, so the order of AddParam calls must match the order
        ' of the markers in the text. The other providers receive the generated name.
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return prmName
    End Function

End Class
