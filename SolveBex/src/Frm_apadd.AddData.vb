Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_apadd
    Inherits Form

    ''' <summary>
    ''' Saves a new additional charge note and all of its effects in one transaction: numbering,
    ''' header, lines, stock cards, lots, serials, cash or supplier balance, the log and the total
    ''' recalculation. Any exception rolls the whole set back.
    ''' </summary>
    Private Sub AddData()
        ' All checks and the confirmation run before any connection is opened, so leaving here
        ' touches nothing in the database.
        If mCanadd = "N" Then
            Exit Sub
        End If
        ' A blank or all-space document number is refused here even when run numbering is on,
        ' because this test runs before the number is generated and TxtDocno is only overwritten
        ' later inside the transaction.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The goods receipt number is required because the purchase branch below finds the
        ' supplier's Apcard row by this value, and the cash head takes its date from the matching
        ' receipt day.
        If Trim(TxtRecvdoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A note whose new total is zero is refused.
        If TxtNewall.Value = 0 Then
            ' Only a total of exactly zero is refused at this point; any non-zero total, negative
            ' ones included, goes on to the confirmation.
            MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The provider classes follow myDatabasetype: 0 for OleDb, 1 for SQL Server and 2 for
        ' MySQL. Any other value leaves myConn and myCmd as they were.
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
        ' Cnt has two jobs: in the numbering step it holds the new run number, and later it is the
        ' base Stcard number for each grid row. Cntsn counts the serials or lots that belong to
        ' the current row.
        Dim I As Integer, J As Integer, Cnt As Integer, Cntsn As Integer
        ' Vcost and Vamountcost hold the unit cost and total cost written to a new Stcard row.
        ' Vinstock, Lotremain, Vinsumcost and Lotcost hold the figures read back from a lot's
        ' existing card and the average computed from them.
        Dim Vcost As Decimal, Vamountcost As Decimal
        Dim Vinstock As Decimal, Lotcost As Decimal, Lotremain As Decimal
        Dim Vinsumcost As Decimal
        ' The Vtotal values hold the supplier balance read from Apcard. They are used only when
        ' the buy type combo is at index 1.
        Dim Vtotalmoney As Decimal, Vtotalpayment As Decimal, Vtotalreduce As Decimal, Vtotaladd As Decimal
        Dim Vtotalcredit As Decimal
        ' Vdocument holds each SQL text in turn. AddCmdParam attaches the matching parameter
        ' values to myCmd while the text is being built, so the text and the parameter collection
        ' always belong to the same statement.
        Dim Vdocument As String = ""
        ' Any exception from here on goes to the Catch, which shows the message and rolls back.
        ' Finally always runs, even after the early exits inside, and it resets the numbering
        ' flag, the caption and the connection.
        Try
            ' The close only matters when myConn was not replaced above, because the connection
            ' string is set while the connection is closed and is then opened with myStrConn.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' Every statement below is bound to myTr, so reads made here see this transaction's
            ' own earlier writes, such as new Stcard numbers.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' A number is generated only when both the global myRunDoc setting and this form's
            ' mChkrundoc flag are "Y". Otherwise the number typed in TxtDocno is saved as it is.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    ' Parameters are cleared before each statement. AddCmdParam names each marker
                    ' from the current parameter count, so every statement must start again at @p0
                    ' with no values left over from the last one.
                    myCmd.Parameters.Clear()
                    ' The counter is read and written back inside the transaction, so a rollback
                    ' also restores the run number.
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    Vdocument = "Update Docno Set Apadddocrun=Apadddocrun Where BranchNo = " & AddCmdParam(myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Vdocument
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    myCmd.Parameters.Clear()
                    ' The Docno row is read again after the locking update, so the run value seen
                    ' here belongs to this transaction.
                    Vdocument = "Select * From Docno Where BranchNo = " & AddCmdParam(myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Vdocument
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    ' Read moves to the first row, and HasRows then tells whether Docno has a row
                    ' for this branch at all.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' For example, reference "AD", branch "01" and a stored run of 41 give
                            ' "AD01-" followed by RunDigit(42). Without branch numbering the
                            ' branch and dash are left out.
                            TxtDocno.Text = Trim(mySqldr.Item("Apadddocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Apadddocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr.Item("Apadddocref")) & RunDigit(mySqldr.Item("Apadddocrun") + 1)
                        End If
                        ' Cnt takes the stored run plus one, the same value that was formatted
                        ' into TxtDocno. It is read before the reader closes, because the
                        ' write-back needs it afterwards.
                        Cnt = mySqldr.Item("Apadddocrun")
                        Cnt = Cnt + 1
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                        ' The new run is concatenated into the SQL as a literal number, so
                        ' BranchNo is the only bound value in this update.
                        Vdocument = "Update Docno Set Apadddocrun=" & Cnt & " Where BranchNo = " & AddCmdParam(myBranchNo)
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = Vdocument
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' This closes the reader when Docno has no row for the branch. In that case
                    ' the number typed in TxtDocno is kept.
                    mySqldr.Close()
                End If
            End If
            myCmd.Parameters.Clear()
            ' The duplicate check runs after numbering, so it also covers a generated number that
            ' already exists.
            Vdocument = "Select * From  Apaddhead Where Docno=" & AddCmdParam(TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Vdocument
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' mDupMsg is shown when the number already exists in Apaddhead, whether it was
                ' typed in or generated just above.
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                ' Closing without Commit rolls back the counter update made above.
                myConn.Close()
                ' This early exit still passes through Finally, which resets mChkrundoc, restores
                ' the Add caption and closes the connection.
                Exit Sub
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()
            ' AddCash is called with the transaction already open, after the duplicate check and
            ' before the header insert. Parameters are cleared again after it, so the header
            ' insert numbers its markers from @p0.
            AddCash()
            myCmd.Parameters.Clear()
            ' Each column in this list must be matched by a value in the same position in the
            ' Values list built below. Under OleDb the "?" markers are also bound in that order.
            Vdocument = "Insert Into Apaddhead (Docno,Days,Times,Recvdoc,Recvday,Refdoc,Apcode,Aptitle,Apname,Apaddr1,Apaddr2,Apemail,Aptel,"
            Vdocument = Vdocument & " Apfax,Buytype,Taxtype,Taxrate,Reason,Comments,Totalamount,Totaltrade,Totaltax,Totalall,Oldmoney,Newmoney,Newdiff,"
            Vdocument = Vdocument & " Newtax,Newall,Usercode,Aptaxid,Apbranchcode,BranchNo,Totalnovat) "
            Vdocument = Vdocument & "Values (" & AddCmdParam(TxtDocno.Text) & ","
            ' Dates are bound after passing through CheckDate. TxtDays is the date of this note,
            ' and TxtRecvday is the goods receipt date that the cash head reuses later.
            Vdocument = Vdocument & "" & AddCmdParam(CheckDate(TxtDays.DateTime)) & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtTimes.Text) & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtRecvdoc.Text) & ","
            Vdocument = Vdocument & "" & AddCmdParam(CheckDate(TxtRecvday.DateTime)) & ","
            ' The header's Refdoc column is filled from TxtPodoc.
            Vdocument = Vdocument & "" & AddCmdParam(TxtPodoc.Text) & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtApcode.Text) & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtAptitle.Text) & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtApname.Text) & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtApaddr1.Text) & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtApaddr2.Text) & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtApemail.Text) & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtAptel.Text) & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtApfax.Text) & ","
            ' Only the first character of each combo text is stored as the code.
            Vdocument = Vdocument & "" & AddCmdParam(Mid(ComboBuytype.Text, 1, 1)) & ","
            Vdocument = Vdocument & "" & AddCmdParam(Mid(ComboTaxtype.Text, 1, 1)) & ","
            ' Tax rate and the money totals are concatenated into the SQL text as literals rather
            ' than bound. Only the text and date values add parameters, and under OleDb the
            ' remaining "?" markers still line up because AddCmdParam is called in text order.
            Vdocument = Vdocument & "" & TxtTaxrate.Value & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtReason.Text) & ","
            Vdocument = Vdocument & "" & AddCmdParam(TxtComments.Text) & ","
            Vdocument = Vdocument & "" & TxtTotalamount.Value & ","
            Vdocument = Vdocument & "" & TxtTotaltrade.Value & ","
            Vdocument = Vdocument & "" & TxtTotaltax.Value & ","
            Vdocument = Vdocument & "" & TxtTotalall.Value & ","
            Vdocument = Vdocument & "" & TxtOldmoney.Value & ","
            Vdocument = Vdocument & "" & TxtNewmoney.Value & ","
            Vdocument = Vdocument & "" & TxtNewdiff.Value & ","
            Vdocument = Vdocument & "" & TxtNewtax.Value & ","
            Vdocument = Vdocument & "" & TxtNewall.Value & ","
            ' Usercode records myUserCode, and BranchNo records myBranchNo, the same branch whose
            ' counter was used for numbering.
            Vdocument = Vdocument & "" & AddCmdParam(myUserCode) & ","
            Vdocument = Vdocument & "" & AddCmdParam(LbAptaxid.Text) & ","
            ' The supplier branch code is trimmed before saving, while the tax id label is saved
            ' exactly as shown.
            Vdocument = Vdocument & "" & AddCmdParam(Trim(LbApbranchcode.Text)) & ","
            Vdocument = Vdocument & "" & AddCmdParam(myBranchNo) & ","
            Vdocument = Vdocument & "" & TxtTotalnovat.Value & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Vdocument
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Vreducemoney and Vsumcost are used only in the plain stock branch, where SNtype is
            ' "N".
            Dim Vreducemoney As Decimal
            Dim Vsumcost As Decimal

            ' Every cell is read through the focused row, so the walk depends on MoveFirst here
            ' and on the MoveNext at the bottom of each pass. A row with a blank Stcode still
            ' advances the focus.
            GridView.MoveFirst()
            For I = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    'Add ApaddD
                    myCmd.Parameters.Clear()
                    ' One detail row is written per grid row with a Stcode, before any stock
                    ' posting for that row.
                    Vdocument = "Insert Into Apadddetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    Vdocument = Vdocument & " Costtype,Stminus,SNtype,SNshow,Oldquan,Quan,Stquan,Cost,Oldsumcost,Sumcost,Reduceitempercent,Reduceitemmoney,Amount,Vatcalc)"
                    Vdocument = Vdocument & " Values (" & AddCmdParam(TxtDocno.Text) & ","
                    ' Cells passed without Convert.ToString keep their own type, and a Nothing
                    ' value is bound as DBNull by AddCmdParam. Convert.ToString turns a missing
                    ' text cell into an empty string instead.
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Item")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Stdes"))) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Stgroupcode"))) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Usecount"))) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode"))) & ","
                    ' Cuttype, Costtype, Stminus, SNtype and SNshow keep only their first
                    ' character, in the same way the header keeps one character from the buy and
                    ' tax type combos.
                    Vdocument = Vdocument & "" & AddCmdParam(Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Oldquan")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Quan")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Cost")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Oldsumcost")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Amount")) & ","
                    ' Vatcalc is stored as text through Convert.ToString, unlike the numeric
                    ' columns above it, which are bound with their cell types.
                    Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Vatcalc"))) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Vdocument
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    ' Cnt is reset for each grid row, so a Stcard number carried over from an
                    ' earlier row is never reused as the base.
                    Cnt = 0
                    ' Only rows with a positive Quan and a real stock code ("-" excluded) post
                    ' stock. The detail line above is saved for every row with a Stcode.
                    If GridView.GetFocusedRowCellValue("Quan") > 0 Then
                        ' The "-" test is an exact string comparison, so the row's Stcode must
                        ' equal "-" with no surrounding spaces to skip posting.
                        If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then

                            ' Cntsn is reset before each stock row is counted. It counts serials
                            ' for SNtype "Y" and lots for SNtype "F".
                            Cntsn = 0
                            'เก็บค่าItem SN ไว้ใน Variable cntsn
                            If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                                ' Stock is posted only when Cuttype is "Y". Within that, SNtype
                                ' picks the card layout: "Y" writes one card per serial, "N"
                                ' writes one card for the whole quantity, and "F" writes one card
                                ' per lot. Any other SNtype posts no card.
                                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                    ' The serials for this row are counted first, so a
                                    ' serial-tracked row with no serials stops the save before any
                                    ' card is written.
                                    For J = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                        ' A serial belongs to this row when its Item value equals
                                        ' the row's Item cell. Serials of other rows are skipped
                                        ' here and are saved only in the ApaddSN loop after the
                                        ' grid walk.
                                        If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(J)("Item") Then
                                            Cntsn = Cntsn + 1
                                        End If
                                    Next

                                    If Cntsn = 0 Then
                                        ' mWarningMsg2 is the text shown when a serial-tracked row
                                        ' has no matching serials in mySN.
                                        MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        ' Leaving here skips Commit, and Finally closes the
                                        ' connection. Closing with a pending transaction rolls it
                                        ' back, so the document number, header and lines written
                                        ' so far are not kept.
                                        Exit Sub
                                    End If

                                    ' This test always passes at this point, because a non-zero
                                    ' Cntsn means mySN had at least one row.
                                    If myDataset.Tables("mySN").Rows.Count > 0 Then
                                        For J = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                            ' The table is scanned a second time, and one card is
                                            ' written for each serial whose Item matches this row.
                                            If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(J)("Item") Then
                                                myCmd.Parameters.Clear()
                                                ' The maximum is read again for each serial, so each
                                                ' insert takes the next number after the row written
                                                ' just before it. If Stcard is empty, Max is null,
                                                ' Cnt stays 0 and the first card gets 1. For
                                                ' example, a maximum of 120 gives 121.
                                                Vdocument = "Select Max(Stcarditem) As Maxitem From Stcard "
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = Vdocument
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    mySqldr = .ExecuteReader
                                                End With
                                                mySqldr.Read()
                                                If mySqldr.HasRows = True Then
                                                    If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                                        Cnt = mySqldr.Item("Maxitem")
                                                    End If
                                                End If
                                                mySqldr.Close()

                                                ' The card's location comes from the serial's own
                                                ' SNLocation, not from the row's Locationcode, so
                                                ' the serials of one row can be posted to different
                                                ' locations.
                                                Vdocument = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                Vdocument = Vdocument & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                ' The Stcarditem number is concatenated into the
                                                ' text as a plain number rather than bound.
                                                Vdocument = Vdocument & " Values (" & Cnt + 1 & ","
                                                Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                                                Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDataset.Tables("mySN").Rows(J).Item("SNLocation"))) & ","
                                                Vdocument = Vdocument & "" & AddCmdParam(CheckDate(TxtDays.DateTime)) & ","
                                                Vdocument = Vdocument & "" & AddCmdParam(TxtTimes.Text) & ","
                                                ' Srcdoc gets the form's Name and Part gets its
                                                ' caption through ShowFormText, marking which screen
                                                ' produced the card. Refdoc gets the note number.
                                                Vdocument = Vdocument & "" & AddCmdParam(Me.Name) & ","
                                                Vdocument = Vdocument & "" & AddCmdParam(TxtDocno.Text) & ","
                                                Vdocument = Vdocument & "" & AddCmdParam(ShowFormText(Me.Text)) & ","
                                                ' Inseries holds the serial number itself. This is
                                                ' the same column that the lot branch matches
                                                ' against Lotno.
                                                Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDataset.Tables("mySN").Rows(J).Item("SN"))) & ","
                                                ' Each serial is one unit. Instock is 1, both Incost
                                                ' and Insumcost take the row Cost, and the card is
                                                ' flagged SNstatus 'Y'.
                                                Vdocument = Vdocument & "'Y',"
                                                Vdocument = Vdocument & "1,"
                                                Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                ' Outseries is empty, and the out-side quantities,
                                                ' costs and Refstcarditem are written as zero.
                                                ' Lotremain is also zero on a serial card.
                                                Vdocument = Vdocument & "'',"
                                                Vdocument = Vdocument & "0.0,"
                                                Vdocument = Vdocument & "0.0,"
                                                Vdocument = Vdocument & "0.0,"
                                                Vdocument = Vdocument & "0.0,"
                                                Vdocument = Vdocument & "" & AddCmdParam(myUserCode) & ","
                                                Vdocument = Vdocument & "0.0)"
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = Vdocument
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                            End If
                                        Next
                                    End If

                                Else

                                    ' An "N" row writes a single card for its whole Stquan at the
                                    ' row's own Locationcode.
                                    If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                                        myCmd.Parameters.Clear()
                                        ' Max(Stcarditem) is read once here, because this branch
                                        ' writes only one card.
                                        Vdocument = "Select Max(Stcarditem) As Maxitem From Stcard "
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = Vdocument
                                            .Connection = myConn
                                            .Transaction = myTr
                                            mySqldr = .ExecuteReader
                                        End With
                                        mySqldr.Read()
                                        If mySqldr.HasRows = True Then
                                            If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                                Cnt = mySqldr.Item("Maxitem")
                                            End If
                                        End If
                                        mySqldr.Close()
                                        ' The cost of a plain stock row is the line total less the
                                        ' item discount, spread over Stquan. For example, Sumcost
                                        ' 1000 minus Reduceitemmoney 100 over Stquan 9 gives 900
                                        ' in total and 100 per unit.
                                        Vreducemoney = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                        Vsumcost = GridView.GetFocusedRowCellValue("Sumcost")
                                        Vamountcost = Vsumcost - Vreducemoney
                                        ' A zero Stquan makes this division throw. The exception
                                        ' lands in the Catch, which rolls back the whole save.
                                        Vcost = Vamountcost / GridView.GetFocusedRowCellValue("Stquan")
                                        Vdocument = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                        Vdocument = Vdocument & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                        Vdocument = Vdocument & " Values (" & Cnt + 1 & ","
                                        Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                                        Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode"))) & ","
                                        Vdocument = Vdocument & "" & AddCmdParam(CheckDate(TxtDays.DateTime)) & ","
                                        Vdocument = Vdocument & "" & AddCmdParam(TxtTimes.Text) & ","
                                        Vdocument = Vdocument & "" & AddCmdParam(Me.Name) & ","
                                        Vdocument = Vdocument & "" & AddCmdParam(TxtDocno.Text) & ","
                                        Vdocument = Vdocument & "" & AddCmdParam(ShowFormText(Me.Text)) & ","
                                        ' Plain stock rows carry an empty series and status.
                                        Vdocument = Vdocument & "'',"
                                        Vdocument = Vdocument & "'',"
                                        ' Instock is the row's Stquan, Incost is the unit Vcost
                                        ' and Insumcost is the net total Vamountcost. The two cost
                                        ' figures are concatenated as text, not bound.
                                        Vdocument = Vdocument & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        Vdocument = Vdocument & "" & Vcost & ","
                                        Vdocument = Vdocument & "" & Vamountcost & ","
                                        Vdocument = Vdocument & "'',"
                                        Vdocument = Vdocument & "0.0,"
                                        Vdocument = Vdocument & "0.0,"
                                        Vdocument = Vdocument & "0.0,"
                                        Vdocument = Vdocument & "0.0,"
                                        Vdocument = Vdocument & "" & AddCmdParam(myUserCode) & ","
                                        Vdocument = Vdocument & "0.0)"
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = Vdocument
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With

                                    Else
                                        ' An "F" row writes one card for each of its entries in
                                        ' the Apaddlotno table of myDsApLot. Each entry is then
                                        ' added into the lot's existing card, and a lot detail row
                                        ' is saved for it.
                                        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                            myCmd.Parameters.Clear()
                                            Vdocument = "Select Max(Stcarditem) As Maxitem From Stcard "
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = Vdocument
                                                .Connection = myConn
                                                .Transaction = myTr
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()
                                            If mySqldr.HasRows = True Then
                                                If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                                    Cnt = mySqldr.Item("Maxitem")
                                                End If
                                            End If
                                            mySqldr.Close()

                                            'เก็บค่าItem Lot ไว้ใน Variable cntsn
                                            For J = 0 To myDsApLot.Tables("Apaddlotno").Rows.Count - 1
                                                ' A lot belongs to this row when its Item equals the
                                                ' row's Item cell, the same rule used for serials.
                                                If GridView.GetFocusedRowCellValue("Item") = myDsApLot.Tables("Apaddlotno").Rows(J)("Item") Then
                                                    Cntsn = Cntsn + 1
                                                End If
                                            Next

                                            If Cntsn = 0 Then
                                                ' mWarningMsg8 is the text shown when a lot-tracked
                                                ' row has no lot entries.
                                                MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                ' This exit has the same effect as the serial check:
                                                ' with no Commit, closing the connection rolls back
                                                ' everything this call has written.
                                                Exit Sub
                                            End If
                                            ' The row count test is always true once Cntsn is
                                            ' positive, so this scan runs whenever the save gets
                                            ' past the check above.
                                            If myDsApLot.Tables("Apaddlotno").Rows.Count > 0 Then
                                                For J = 0 To myDsApLot.Tables("Apaddlotno").Rows.Count - 1
                                                    If GridView.GetFocusedRowCellValue("Item") = myDsApLot.Tables("Apaddlotno").Rows(J)("Item") Then
                                                        ' The unit cost is rounded to 2 places, while
                                                        ' Insumcost keeps the unrounded Lotamountcost. For
                                                        ' example, 1000 / 3 gives 333.33.
                                                        Vcost = Math.Round(myDsApLot.Tables("Apaddlotno").Rows(J)("Lotamountcost") / myDsApLot.Tables("Apaddlotno").Rows(J)("Lotquan"), 2)
                                                        ' Unlike the serial branch, Max(Stcarditem) is read
                                                        ' only once before this loop, and the number is then
                                                        ' advanced locally for each lot of the row.
                                                        Cnt = Cnt + 1
                                                        myCmd.Parameters.Clear()
                                                        Vdocument = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                        Vdocument = Vdocument & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                        ' Cnt was already advanced for this lot, so it is
                                                        ' written as it is. The serial and plain branches
                                                        ' write Cnt + 1 instead.
                                                        Vdocument = Vdocument & " Values (" & Cnt & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                                                        ' Like a serial card, a lot card takes its location
                                                        ' from the lot entry's Lotlocation rather than from
                                                        ' the grid row.
                                                        Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotlocation"))) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(CheckDate(TxtDays.DateTime)) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(TxtTimes.Text) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(Me.Name) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(TxtDocno.Text) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(ShowFormText(Me.Text)) & ","
                                                        ' The new card gets an empty Inseries and SNstatus
                                                        ' 'N'.
                                                        Vdocument = Vdocument & "'',"
                                                        Vdocument = Vdocument & "'N',"
                                                        ' A new lot card starts with Lotremain equal to the
                                                        ' lot quantity.
                                                        Vdocument = Vdocument & "" & AddCmdParam(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotquan")) & ","
                                                        Vdocument = Vdocument & "" & Vcost & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotamountcost")) & ","
                                                        Vdocument = Vdocument & "'',"
                                                        Vdocument = Vdocument & "0,"
                                                        Vdocument = Vdocument & "0.0,"
                                                        Vdocument = Vdocument & "0.0,"
                                                        Vdocument = Vdocument & "0.0,"
                                                        Vdocument = Vdocument & "" & AddCmdParam(myUserCode) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotquan")) & ")"
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = Vdocument
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With
                                                        ' The four figures are zeroed before each lookup.
                                                        ' Values from the previous lot therefore never carry
                                                        ' over when no existing card is found.
                                                        Vinstock = 0.0
                                                        Lotremain = 0.0
                                                        Lotcost = 0.0
                                                        Vinsumcost = 0.0
                                                        myCmd.Parameters.Clear()
                                                        ' The card row inserted just above has an empty
                                                        ' Inseries, so this lookup finds the lot's existing
                                                        ' card row for the same Stcode and Lotno, not the
                                                        ' new one. Only the first returned row is read. When
                                                        ' Lotremain is null, all four figures stay zero.
                                                        Vdocument = "Select Instock,Lotremain,Insumcost From Stcard  "
                                                        Vdocument = Vdocument & "  Where Stcode =" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                                        Vdocument = Vdocument & " And Inseries =" & AddCmdParam(Convert.ToString(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotno"))) & " "
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = Vdocument
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            mySqldr = .ExecuteReader
                                                        End With
                                                        mySqldr.Read()
                                                        If mySqldr.HasRows = True Then
                                                            If Not IsDBNull(mySqldr.Item("Lotremain")) Then
                                                                Vinstock = mySqldr.Item("Instock")
                                                                Lotremain = mySqldr.Item("Lotremain")
                                                                Vinsumcost = mySqldr.Item("Insumcost")
                                                            End If
                                                        End If
                                                        mySqldr.Close()
                                                        ' This is a weighted average over the stock already
                                                        ' on the lot and the incoming lot. For example, 10
                                                        ' units costing 500 plus 5 units costing 300 gives
                                                        ' 800 / 15 = 53.33. When the combined quantity is
                                                        ' zero or less, Lotcost stays 0 and no division
                                                        ' happens.
                                                        If Vinstock + myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotquan") > 0 Then
                                                            Lotcost = (Vinsumcost + myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotamountcost")) / (Vinstock + myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotquan"))
                                                        End If
                                                        ' A remaining quantity of exactly zero marks the lot
                                                        ' SNstatus 'N', and any other result marks it 'Y'.
                                                        ' Both branches write the same figures to every
                                                        ' Stcard row matching this Stcode and Lotno.
                                                        If Lotremain + myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotquan") = 0 Then
                                                            myCmd.Parameters.Clear()
                                                            ' Both Lotremain and Instock grow by Lotquan. For
                                                            ' example, a card holding Lotremain 4 and Instock 10
                                                            ' that receives a lot of 5 becomes 9 and 15.
                                                            Vdocument = "Update Stcard Set Lotremain=" & AddCmdParam(Lotremain + myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotquan")) & " ,"
                                                            Vdocument = Vdocument & " Instock=" & AddCmdParam(Vinstock + myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotquan")) & ","
                                                            ' Incost gets Lotcost rounded to 2 places. It is 0
                                                            ' when the combined quantity was not positive,
                                                            ' because Lotcost then stayed 0.
                                                            Vdocument = Vdocument & " Incost=" & AddCmdParam(Math.Round(Lotcost, 2)) & ","
                                                            ' Insumcost adds the lot's Lotamountcost to the
                                                            ' stored sum. For example, 500 plus 300 gives 800,
                                                            ' the figure that produced the 53.33 average.
                                                            Vdocument = Vdocument & " Insumcost=" & AddCmdParam(Vinsumcost + myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotamountcost")) & ","
                                                            Vdocument = Vdocument & " SNstatus='N' "
                                                            Vdocument = Vdocument & " Where Stcode =" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                                            Vdocument = Vdocument & " And Inseries =" & AddCmdParam(Convert.ToString(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotno"))) & " "
                                                            With myCmd
                                                                .CommandType = CommandType.Text
                                                                .CommandText = Vdocument
                                                                .Connection = myConn
                                                                .Transaction = myTr
                                                                .ExecuteNonQuery()
                                                            End With
                                                        Else
                                                            myCmd.Parameters.Clear()
                                                            ' Any remainder other than exactly zero, a negative
                                                            ' one included, marks the matching cards 'Y'.
                                                            Vdocument = "Update Stcard Set Lotremain=" & AddCmdParam(Lotremain + myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotquan")) & ", "
                                                            Vdocument = Vdocument & " Instock=" & AddCmdParam(Vinstock + myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotquan")) & ","
                                                            Vdocument = Vdocument & " Incost=" & AddCmdParam(Math.Round(Lotcost, 2)) & ","
                                                            Vdocument = Vdocument & " Insumcost=" & AddCmdParam(Vinsumcost + myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotamountcost")) & ","
                                                            Vdocument = Vdocument & " SNstatus='Y' "
                                                            Vdocument = Vdocument & "  Where Stcode =" & AddCmdParam(Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                                            Vdocument = Vdocument & " And Inseries =" & AddCmdParam(Convert.ToString(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotno"))) & " "
                                                            With myCmd
                                                                .CommandType = CommandType.Text
                                                                .CommandText = Vdocument
                                                                .Connection = myConn
                                                                .Transaction = myTr
                                                                .ExecuteNonQuery()
                                                            End With
                                                        End If

                                                        ' The lot detail is stored from the dataset row as
                                                        ' entered, alongside the card updates.
                                                        myCmd.Parameters.Clear()
                                                        ' The lot detail takes Lotcost, Lotsumcost and
                                                        ' Lotreducemoney straight from the lot entry, not
                                                        ' from the Vcost or Lotcost worked out above.
                                                        Vdocument = "Insert Into Apaddlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost,Lotreducemoney,Lotamountcost)"
                                                        Vdocument = Vdocument & " Values (" & AddCmdParam(TxtDocno.Text) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Item")) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Stcode"))) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotno"))) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotlocation"))) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotquan")) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotcost")) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotsumcost")) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotreducemoney")) & ","
                                                        Vdocument = Vdocument & "" & AddCmdParam(myDsApLot.Tables("Apaddlotno").Rows(J).Item("Lotamountcost")) & ")"
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = Vdocument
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

                            ' Cntsn is cleared again after the row's posting, and it is reset once
                            ' more at the start of the next stock row.
                            Cntsn = 0
                        End If
                    End If

                End If
                GridView.MoveNext()
            Next

            'ItemSN

            For J = 0 To myDataset.Tables("mySN").Rows.Count - 1
                ' Every serial in mySN with a non-blank SN is saved under this document, whichever
                ' grid row it belongs to.
                If Trim(myDataset.Tables("mySN").Rows(J).Item("SN")).Length > 0 Then
                    ' The serial list is saved apart from the Stcard rows, keyed by Docno and
                    ' Item. This loop runs for serials of every row, including rows whose Quan is
                    ' not positive.
                    myCmd.Parameters.Clear()
                    Vdocument = "Insert Into ApaddSN(Docno,Item,SN,SNLocation)"
                    Vdocument = Vdocument & " Values (" & AddCmdParam(TxtDocno.Text) & ","
                    ' Item is bound with its own type, while SN and SNLocation are converted to
                    ' text.
                    Vdocument = Vdocument & "" & AddCmdParam(myDataset.Tables("mySN").Rows(J).Item("Item")) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDataset.Tables("mySN").Rows(J).Item("SN"))) & ","
                    Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDataset.Tables("mySN").Rows(J).Item("SNLocation"))) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Vdocument
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next


            ' Index 0 writes Cashhead and Cashdetail rows; index 1 updates Apcard instead. Any
            ' other index does neither.
            If ComboBuytype.SelectedIndex = 0 Then
                Dim bCashhead As Boolean = False
                ' Each View_cash row is compared with TxtDocno as it stands after numbering. Rows
                ' for any other Refdoc are passed over.
                For J = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    ' The Cashhead row is written for the first row of View_cash that matches this
                    ' document. A later matching row adds a Cashdetail line only.
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(J).Item("Refdoc") Then
                        If Not bCashhead Then
                            bCashhead = True
                            myCmd.Parameters.Clear()
                            Vdocument = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                            Vdocument = Vdocument & " Comments,Personcode,Personname,Usercode,BranchNo) "
                            Vdocument = Vdocument & "Values (" & AddCmdParam(Me.Name) & ","
                            Vdocument = Vdocument & "" & AddCmdParam(ShowFormText(Me.Text)) & ","
                            Vdocument = Vdocument & "" & AddCmdParam(TxtDocno.Text) & ","
                            ' Cashstatus is written as the fixed text '2' for every cash head
                            ' saved by this method.
                            Vdocument = Vdocument & "'2',"
                            ' The cash date is the goods receipt date, not the date of this note.
                            Vdocument = Vdocument & "" & AddCmdParam(CheckDate(TxtRecvday.DateTime)) & ","
                            ' Roundcode and Machineno come from the global myRoundcode and
                            ' myMachineNo and are converted to text before binding.
                            Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myRoundcode)) & ","
                            Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myMachineNo)) & ","
                            ' Totalcashmoney, Comments and the person fields come from the first
                            ' matching View_cash row only.
                            Vdocument = Vdocument & "" & AddCmdParam(myDsCash.Tables("View_cash").Rows(J).Item("Totalcashmoney")) & ","
                            Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDsCash.Tables("View_cash").Rows(J).Item("Comments"))) & ","
                            Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDsCash.Tables("View_cash").Rows(J).Item("Personcode"))) & ","
                            Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDsCash.Tables("View_cash").Rows(J).Item("Personname"))) & ","
                            Vdocument = Vdocument & "" & AddCmdParam(myUserCode) & ","
                            Vdocument = Vdocument & "" & AddCmdParam(myBranchNo) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = Vdocument
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                        myCmd.Parameters.Clear()
                        ' One Cashdetail row is written for each matching View_cash row, the one
                        ' that produced the head included.
                        Vdocument = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                        Vdocument = Vdocument & "Values (" & AddCmdParam(Me.Name) & ","
                        Vdocument = Vdocument & "" & AddCmdParam(TxtDocno.Text) & ","
                        Vdocument = Vdocument & "" & AddCmdParam(myDsCash.Tables("View_cash").Rows(J).Item("Item")) & ","
                        Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDsCash.Tables("View_cash").Rows(J).Item("Paytype"))) & ","
                        Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDsCash.Tables("View_cash").Rows(J).Item("Part"))) & ","
                        Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDsCash.Tables("View_cash").Rows(J).Item("Accnumber"))) & ","
                        ' Accdays goes through CheckDate like the header dates, and Cashmoney is
                        ' bound with its own type.
                        Vdocument = Vdocument & "" & AddCmdParam(CheckDate(myDsCash.Tables("View_cash").Rows(J).Item("Accdays"))) & ","

                        Vdocument = Vdocument & "" & AddCmdParam(myDsCash.Tables("View_cash").Rows(J).Item("Cashmoney")) & ","

                        Vdocument = Vdocument & "" & AddCmdParam(Convert.ToString(myDsCash.Tables("View_cash").Rows(J).Item("Acccode"))) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = Vdocument
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                Next
            End If

            'Procedure Purchasing
            If ComboBuytype.SelectedIndex = 1 Then
                Vtotalmoney = 0.0
                Vtotalpayment = 0.0
                Vtotalreduce = 0.0
                Vtotaladd = 0.0
                Vtotalcredit = 0.0
                'Update Apcard
                myCmd.Parameters.Clear()
                ' The supplier balance is keyed by the goods receipt number, not by this note's
                ' number.
                Vdocument = "Select * From Apcard Where Refdoc=" & AddCmdParam(TxtRecvdoc.Text)
                ' Reading Apcard through myTr means the row seen here includes any earlier change
                ' made to it in this same transaction.
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Vdocument
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                ' Only the first Apcard row for the receipt is read.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    Vtotalmoney = mySqldr.Item("Totalmoney")
                    Vtotalpayment = mySqldr.Item("Totalpayment")
                    Vtotalreduce = mySqldr.Item("Totalreduce")
                    Vtotaladd = mySqldr.Item("Totaladd")
                End If
                mySqldr.Close()
                ' This note's Newall is added to the stored Totaladd. Totalcredit is then
                ' rebuilt from the stored totals.
                Vtotaladd = Vtotaladd + TxtNewall.Value
                ' For example, Totalmoney 10000, Totalpayment 4000, Totalreduce 500, Totaladd 0
                ' and Newall 1200 give a Totalcredit of 6700. With no Apcard row for the receipt, the first
                ' three are 0 and the Update below matches nothing.
                Vtotalcredit = Vtotalmoney - Vtotalpayment - Vtotalreduce + Vtotaladd
                myCmd.Parameters.Clear()
                Vdocument = "Update Apcard Set "
                ' Both new totals are concatenated as literal numbers, and only Refdoc is bound as
                ' a parameter.
                Vdocument = Vdocument & "Totaladd=" & Vtotaladd & ","
                Vdocument = Vdocument & "Totalcredit=" & Vtotalcredit & " "
                ' The update writes the same two totals to every Apcard row with this Refdoc, all
                ' of them computed from the first row read.
                Vdocument = Vdocument & "Where Refdoc=" & AddCmdParam(TxtRecvdoc.Text) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Vdocument
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If

            myCmd.Parameters.Clear()
            ' The log call that matches myDatabasetype writes through the same connection, command
            ' and transaction, so the log is committed or rolled back together with the note. With
            ' any other database type, no log call is made.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select
            ' myFormParameterStrD is cleared first, so it stays empty when the supplier code is
            ' not found before AdditemFHD runs.
            myFormParameterStrD = ""
            myCmd.Parameters.Clear()
            ' The supplier's Acccode is read inside the transaction and left in
            ' myFormParameterStrD for AdditemFHD.
            Vdocument = "Select * From Apcode Where Apcode=" & AddCmdParam(TxtApcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Vdocument
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' A null Acccode or a missing supplier leaves myFormParameterStrD empty.
                If IsDBNull(mySqldr.Item("Acccode")) = False Then myFormParameterStrD = mySqldr.Item("Acccode")
            End If
            mySqldr.Close()
            ' Parameters are cleared so that AdditemFHD starts with an empty collection on the
            ' shared command.
            myCmd.Parameters.Clear()
            AdditemFHD()

            ' Stock totals are recalculated inside the same transaction, so a failure here also
            ' undoes the note.
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)

            ' Commit is the one point where the numbering, header, lines, cards, lots, serials,
            ' cash or Apcard changes and the log all become permanent together.
            myTr.Commit()
            ' The connection is closed before the grid is reset and before the account link runs.
            myConn.Close()
            ' The grid walk left the focus on the last row.
            GridView.MoveFirst()

            ' This runs after Commit and outside the transaction, so a failure here does not undo
            ' the saved note.
            LinkToAccount() 'เรียกผังบัญชีมาตรวจสอบ

            ' With myClearText set to "Y", the form is emptied after a successful save. Otherwise
            ' the saved values stay on screen.
            If myClearText = "Y" Then
                ClearText()
            End If
        Catch ex As Exception
            ' mErrorMsg prefixes the exception text, and the rollback follows the message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback errors are swallowed so that the message shown is the original failure.
            ' This includes a failure before BeginTransaction, when myTr may not be set.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' The numbering flag is always reset, so a later save draws a new number only when the
            ' flag is set again.
            mChkrundoc = "N"
            ' The caption is set back to Add mode whether the save succeeded, failed or left
            ' early.
            Me.Text = SetMode(mFormtext, "Add")
            ' Closing a connection that is already closed is allowed, so this line also runs
            ' safely after the Commit path has closed it. On the early exits it is the close that
            ' drops the open transaction.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' AddCmdParam creates a parameter of the provider that myCmd belongs to, adds it to myCmd, and
    ''' returns the marker text to splice into the SQL. It must therefore be called only after myCmd
    ''' has been created for the current database type.
    ''' </summary>
    Private Function AddCmdParam(ByVal Value As Object) As String
        Dim Vparam As Object = myCmd.CreateParameter()
        ' Names follow the collection count: the first parameter after Clear is @p0, then @p1 and
        ' so on. If Clear is skipped, the names continue from the old count and the old values
        ' stay bound.
        Vparam.ParameterName = "@p" & myCmd.Parameters.Count
        ' Nothing is stored as SQL NULL through DBNull, and any other value is bound as it is
        ' given, with its own type.
        If Value Is Nothing Then
            Vparam.Value = DBNull.Value
        Else
            Vparam.Value = Value
        End If
        myCmd.Parameters.Add(Vparam)
        ' OleDb takes positional "?" markers and ignores the names, so the values bind in the
        ' order they were added. Each SQL text must therefore call AddCmdParam in the same
        ' left-to-right order as its markers appear.
        If myDatabasetype = 0 Then
            Return "?"
        End If
        ' For every database type other than 0, the SQL carries the @p name, and the value binds
        ' by that name.
        Return Vparam.ParameterName
    End Function

End Class
