' Records a document of incoming stock from the form in one database transaction, using OleDb, SQL
' Server or MySQL objects according to myDatabasetype. AddData first validates the form. It may
' then draw the next document number from Docno. After that it writes a Recvhead row and a
' Recvdetail row for each filled grid line, plus stock-card rows in Stcard with serials in RecvSN
' or lots in Recvlotno, cash rows from myDsCash, and an Apcard row for credit purchases. Each
' value passed through SqlText or SqlNum becomes a parameter added to the shared myCmd, so each
' statement clears myCmd.Parameters before its text is built. Logging, AddStockTotal and
' AdditemFHD run inside the transaction before the commit, while LinkToAccount runs after it.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports VB = Microsoft.VisualBasic
Imports Stimulsoft.Report

Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validation failures before the Try only show a message and return, without opening a
    ''' connection. From the Try onward, every return, normal or early, passes through the Finally,
    ''' which resets the caption with SetMode and closes myConn.
    ''' </summary>
    Private Sub AddData()

        Dim I As Integer
        Dim Sql As String
        Dim R As Int32
        Dim mR As Int32
        Dim tPacount As Int32
        Dim tRefstcarditem As Int32
        Dim tItemLot As Int32
        Dim i2 As Integer
        Dim R2 As Integer
        Dim objrdr As OleDbDataReader
        Dim objTr As OleDbTransaction
        Dim SQLServerDR As SqlDataReader
        Dim SQLServerTr As SqlTransaction
        Dim myReadMySQL As MySqlDataReader
        Dim myTrMySQL As MySqlTransaction
        Dim tSN As Int32
        Dim tCurSN As Decimal
        Dim tCurCost As Decimal
        Dim tSumCost As Decimal
        Dim tReduceitemmoney As Decimal
        Dim tSumCostFirst As Decimal
        Dim aa1 As Integer
        Dim bb1 As Integer
        Dim roundCost As Decimal

        Dim tSNLot As Int32
        Dim aa2 As Integer
        Dim bb2 As Integer

        ' A value of "N" in mCanadd stops the save silently, with no message.
        If mCanadd = "N" Then
            Exit Sub
        End If

        If Trim(TxtDocno.Text).Length = 0 Then ' ไม่ได้ป้อนเลขที่เอกสาร
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only the first character of the buy-type text is compared, so a type whose text starts
        ' with "2" cannot be saved without a supplier code.
        If VB.Mid(ComboBuytype.Text, 1, 1) = "2" Then
            If Trim(TxtApcode.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Counts leading grid rows with an empty Stcode and stops at the first filled one,
        ' resetting the count to 0. The count stays above 0 only when every row is empty: rows
        ' ("", "", "A1") end with I = 0, while rows ("", "") end with I = 2. A Nothing cell also
        ' compares equal to "" here.
        I = 0
        GridView.MoveFirst()
        For R = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                I = I + 1
            Else
                I = 0
                Exit For
            End If
            GridView.MoveNext()
        Next

        ' Moves focus back to the first row, since the loop left it on the last row it visited.
        GridView.MoveFirst()

        If I > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' A failed credit check only warns, and the save still goes on to the confirmation
        ' question.
        If ComboBuytype.SelectedIndex = 1 Then
            If ChkCreditAp() = False Then
                MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        ' Picks the provider pair for the shared myConn and myCmd. Any other myDatabasetype value
        ' leaves whatever objects those fields already held.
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

        Sql = ""
        Try

            With myConn ' ตรวจสอบสถานะของการเรียกใช้งาน Connection
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every statement below runs under myTr, and each command is given .Transaction
            ' explicitly, which SqlClient requires for commands on a connection with a pending
            ' transaction. Nothing is kept unless the commit near the end is reached.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted) ' Transaction began.


            ' Update Docno for Recvdocrun
            If myRunDoc = "Y" Then
                ' The number is drawn only when both myRunDoc and mChkrundoc are "Y". mChkrundoc
                ' is set to "N" after a successful save, so later saves keep the typed number
                ' until something sets the flag again.
                If mChkrundoc = "Y" Then

                    myCmd.Parameters.Clear()
                    ' Builds the document number from the branch's Docno row and stores the
                    ' incremented counter in the same transaction. Example: Recvdocrun 41 writes
                    ' RunDigit(42) into the number and sets the counter to 42. If the branch has
                    ' no Docno row, the number typed by the user is kept unchanged.
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    Sql = "Update Docno Set Recvdocrun=Recvdocrun Where BranchNo = " & SqlText(myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    myCmd.Parameters.Clear()
                    Sql = "Select * From Docno Where BranchNo = " & SqlText(myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' With myWorkBranch "Y", the branch number and a hyphen sit between the
                        ' prefix and the run; for example, prefix "RC" and branch "01" give
                        ' "RC01-" followed by RunDigit of the next run.
                        If myWorkBranch = "Y" Then
                            TxtDocno.Text = Trim(mySqldr.Item("Recvdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Recvdocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr.Item("Recvdocref")) & RunDigit(mySqldr.Item("Recvdocrun") + 1)
                        End If
                        ' tRefstcarditem is used here only to hold the new run value, and it is
                        ' reset to 0 before its later use for Apcard.
                        tRefstcarditem = mySqldr.Item("Recvdocrun")
                        tRefstcarditem = tRefstcarditem + 1
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                        Sql = "Update Docno Set Recvdocrun=" & tRefstcarditem & " Where BranchNo = " & SqlText(myBranchNo)
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = Sql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If


            ' For recvhead 
            myCmd.Parameters.Clear()
            ' The duplicate check runs after numbering, so it tests whichever number ends up in
            ' TxtDocno, drawn or typed.
            Sql = "Select * From  Recvhead "
            Sql += "Where Docno=" & SqlText(TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr

                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                ' On a duplicate the method returns without committing, so none of the writes made
                ' so far in myTr are committed, including the Docno run update. The Finally then
                ' closes the connection again.
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            ' AddCash is called only once the number has passed the duplicate check, and before
            ' the header insert.
            AddCash()
            myCmd.Parameters.Clear()
            Sql = "Insert Into Recvhead (Docno,Refdoc,Podoc,Days,Times,Apcode,Aptitle,Apname,Apaddr1,Apaddr2,Apemail,Aptel,"
            Sql += " Apfax,Buytype,Dateline,Taxtype,Taxrate,Totalamount,Totalreducepercent,Totalreducemoney,Refdeposit,Totaldeposit,"
            Sql += " Totalall,Totaltrade,Totaltax,Totalremain,Comments,Buystatus,Usercode,Aptaxid,Apbranchcode,BranchNo,Totalnovat) "
            ' After the Clear, the document number becomes @p0, Refdoc @p1, and so on up to
            ' BranchNo as @p21. Under OleDb each is a "?" bound in that same order.
            Sql += "Values (" & SqlText(TxtDocno.Text) & ","
            Sql += "" & SqlText(TxtRefdoc.Text) & ","
            Sql += "" & SqlText(TxtPodoc.Text) & ","
            Sql += "" & SqlText(CheckDate(TxtDays.DateTime)) & ","
            Sql += "" & SqlText(TxtTimes.Text) & ","
            Sql += "" & SqlText(TxtApcode.Text) & ","
            Sql += "" & SqlText(TxtAptitle.Text) & ","
            Sql += "" & SqlText(TxtApname.Text) & ","
            Sql += "" & SqlText(TxtApaddr1.Text) & ","
            Sql += "" & SqlText(TxtApaddr2.Text) & ","
            Sql += "" & SqlText(TxtApemail.Text) & ","
            Sql += "" & SqlText(TxtAptel.Text) & ","
            Sql += "" & SqlText(TxtApfax.Text) & ","
            Sql += "" & SqlText(VB.Mid(ComboBuytype.Text, 1, 1)) & ","
            Sql += "" & SqlText(CheckDate(TxtDateline.DateTime)) & ","
            Sql += "" & SqlText(VB.Mid(ComboTaxtype.Text, 1, 1)) & ","
            ' The numeric totals are concatenated as literal text and add no parameter, so they do
            ' not shift the @p numbering of the values around them.
            Sql += "" & TxtTaxrate.Value & ","
            Sql += "" & TxtTotalamount.Value & ","
            Sql += "" & TxtTotalreducepercent.Value & ","
            Sql += "" & TxtTotalreducemoney.Value & ","
            Sql += "" & SqlText(TxtRefdeposit.Text) & ","
            Sql += "" & TxtTotaldeposit.Value & ","
            Sql += "" & TxtTotalall.Value & ","
            Sql += "" & TxtTotaltrade.Value & ","
            Sql += "" & TxtTotaltax.Value & ","
            Sql += "" & TxtTotalremain.Value & ","
            Sql += "" & SqlText(TxtComments.Text) & ","
            ' Buystatus is always the literal 'X' for a new header.
            Sql += "'" & "X" & "',"
            Sql += "" & SqlText(myUserCode) & ","
            Sql += "" & SqlText(TxtAptaxid.Text) & ","
            Sql += "" & SqlText(Trim(TxtApbranchcode.Text)) & ","
            Sql += "" & SqlText(myBranchNo) & ","
            Sql += "" & TxtTotalnovat.Value & ")"


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '  For Recvdetail
            tSN = 0
            myCmd.Parameters.Clear()
            ' tSN starts from the highest Stcarditem in the whole Stcard table, not per item code,
            ' and every stock-card row this save inserts takes the next number; a maximum of 120
            ' gives 121, 122 and so on. An empty table returns NULL and leaves tSN at 0, so the
            ' first row gets 1.
            Sql = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr

                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("MaxStcarditem")) = False Then
                    tSN = mySqldr.Item("MaxStcarditem")
                End If
            End If
            mySqldr.Close()

            GridView.MoveFirst()
            ' Walks the grid by moving the focus row by row. Every GetFocusedRowCellValue call
            ' below reads the current row, and the MoveNext at the end of each pass advances it,
            ' even for skipped rows.
            For R = 0 To GridView.RowCount - 1

                ' Rows whose trimmed Stcode is empty are skipped entirely, with no detail row and
                ' no stock card.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    myCmd.Parameters.Clear()
                    ' Cuttype, Costtype, Stminus, SNtype and SNshow are stored as their first
                    ' character only.
                    Sql = "Insert Into Recvdetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    Sql += " Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Cost,Sumcost,Reduceitempercent,Reduceitemmoney,Amount,Buyacc,Vatcalc)"
                    Sql += " Values (" & SqlText(TxtDocno.Text) & ","
                    Sql += "" & SqlNum(GridView.GetFocusedRowCellValue("Item")) & ","
                    Sql += "" & SqlText(GridView.GetFocusedRowCellValue("Stcode")) & ","
                    Sql += "" & SqlText(GridView.GetFocusedRowCellValue("Stdes")) & ","
                    Sql += "" & SqlText(GridView.GetFocusedRowCellValue("Stgroupcode")) & ","
                    Sql += "" & SqlNum(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    Sql += "" & SqlText(GridView.GetFocusedRowCellValue("Usecount")) & ","
                    Sql += "" & SqlNum(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    Sql += "" & SqlText(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                    Sql += "" & SqlText(VB.Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
                    Sql += "" & SqlText(VB.Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
                    Sql += "" & SqlText(VB.Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
                    Sql += "" & SqlText(VB.Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    Sql += "" & SqlText(VB.Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
                    Sql += "" & SqlNum(GridView.GetFocusedRowCellValue("Quan")) & ","
                    Sql += "" & SqlNum(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    Sql += "" & SqlNum(GridView.GetFocusedRowCellValue("Cost")) & ","
                    Sql += "" & SqlNum(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    Sql += "" & SqlNum(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    Sql += "" & SqlNum(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    Sql += "" & SqlNum(GridView.GetFocusedRowCellValue("Amount")) & ","
                    Sql += "" & SqlText(GridView.GetFocusedRowCellValue("Buyacc")) & ","
                    Sql += "" & SqlText(GridView.GetFocusedRowCellValue("Vatcalc")) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    ' A Stcode of "-" gets its Recvdetail row but no stock-card, serial or lot
                    ' rows.
                    If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                        tPacount = 0
                        ' Rows with any Cuttype other than "Y" write no stock-card rows.
                        If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then    ' Serial Number Lot->Item
                            ' SNtype "Y" writes one stock-card row per serial, "N" writes one row
                            ' for the whole line, and "F" writes one row per lot. Any other value
                            ' writes nothing for the row.
                            If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then     ' Add Serial Number 

                                ' ตรวจสอบ Item ทุกรายการ ว่า ใส่ Serial Number ครบหรือไม่
                                For aa1 = 0 To myDsRecvSN.Tables("mySN").Rows.Count - 1
                                    If GridView.GetFocusedRowCellValue("Item") = myDsRecvSN.Tables("mySN").Rows(aa1).Item("Item") Then
                                        tPacount = tPacount + 1
                                    End If
                                Next aa1

                                ' A serial-tracked line with no mySN entries for its Item stops
                                ' the save with a warning. The return skips the commit, and the
                                ' Finally closes the connection.
                                If tPacount = 0 Then
                                    MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If

                                If myDsRecvSN.Tables("mySN").Rows.Count > 0 Then
                                    For bb1 = 0 To myDsRecvSN.Tables("mySN").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsRecvSN.Tables("mySN").Rows(bb1).Item("Item") Then
                                            ' Each serial costs Cost, unless the line has an item
                                            ' discount, in which case the net Amount is spread
                                            ' evenly over Quan; Amount 950 over Quan 10 gives 95
                                            ' per serial.
                                            tCurCost = GridView.GetFocusedRowCellValue("Cost")
                                            If GridView.GetFocusedRowCellValue("Reduceitemmoney") > 0 Then
                                                tCurCost = GridView.GetFocusedRowCellValue("Amount") / GridView.GetFocusedRowCellValue("Quan")

                                            End If
                                            tSN = tSN + 1
                                            myCmd.Parameters.Clear()
                                            ' Each serial enters as one unit: Instock is 1, Incost
                                            ' and Insumcost are both the per-unit cost, Inseries
                                            ' holds the serial text, SNstatus is 'Y' and Lotremain
                                            ' is 0.
                                            Sql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            Sql += " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            Sql += " Values (" & tSN & ","
                                            Sql += "" & SqlText(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                            Sql += "" & SqlText(myDsRecvSN.Tables("mySN").Rows(bb1).Item("SNLocation")) & ","
                                            Sql += "" & SqlText(CheckDate(TxtDays.DateTime)) & ","
                                            Sql += "" & SqlText(TxtTimes.Text) & ","
                                            ' Srcdoc holds the form's Name, and Part holds the
                                            ' caption as returned by ShowFormText.
                                            Sql += "" & SqlText(Me.Name) & ","
                                            Sql += "" & SqlText(TxtDocno.Text) & ","
                                            Sql += "" & SqlText(ShowFormText(Me.Text)) & ","
                                            Sql += "" & SqlText(myDsRecvSN.Tables("mySN").Rows(bb1).Item("SN")) & ","
                                            Sql += "'" & "Y" & "',"
                                            Sql += "1,"
                                            Sql += "" & tCurCost & ","
                                            Sql += "" & tCurCost & ","
                                            Sql += "'',"
                                            Sql += "0,"
                                            Sql += "0.0,"
                                            Sql += "0.0,"
                                            Sql += "0.0,"
                                            Sql += "" & SqlText(myUserCode) & ","
                                            Sql += "0.0 ) "
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = Sql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With

                                            ' The stock-card row above is written even for a blank
                                            ' serial, but only non-blank serials get a RecvSN row.
                                            If Trim(myDsRecvSN.Tables("mySN").Rows(bb1).Item("SN")).Length > 0 Then
                                                myCmd.Parameters.Clear()
                                                Sql = "Insert Into RecvSN(Docno,Item,SN,SNLocation)"
                                                Sql += " Values (" & SqlText(TxtDocno.Text) & ","
                                                Sql += "" & SqlNum(myDsRecvSN.Tables("mySN").Rows(bb1).Item("Item")) & ","
                                                Sql += "" & SqlText(myDsRecvSN.Tables("mySN").Rows(bb1).Item("SN")) & ","
                                                Sql += "" & SqlText(myDsRecvSN.Tables("mySN").Rows(bb1).Item("SNLocation")) & ")"
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = Sql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                            End If
                                        End If

                                    Next bb1
                                End If

                            End If

                            If GridView.GetFocusedRowCellValue("SNtype") = "N" Then

                                ' tSumCost holds the line discount, and tReduceitemmoney holds the
                                ' net line cost (Sumcost minus the discount), which becomes
                                ' Insumcost. Incost is that net divided by Stquan; Sumcost 1000,
                                ' discount 50 and Stquan 20 give 950 and 47.5.
                                tSumCost = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                tCurCost = GridView.GetFocusedRowCellValue("Cost")
                                tSumCostFirst = GridView.GetFocusedRowCellValue("Sumcost")
                                tReduceitemmoney = tSumCostFirst
                                tReduceitemmoney = tSumCostFirst - tSumCost
                                tCurCost = tReduceitemmoney / GridView.GetFocusedRowCellValue("Stquan")
                                tSN = tSN + 1
                                myCmd.Parameters.Clear()
                                Sql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                Sql += " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                Sql += " Values (" & tSN & ","
                                Sql += "" & SqlText(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                Sql += "" & SqlText(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                                Sql += "" & SqlText(CheckDate(TxtDays.DateTime)) & ","
                                Sql += "" & SqlText(TxtTimes.Text) & ","
                                Sql += "" & SqlText(Me.Name) & ","
                                Sql += "" & SqlText(TxtDocno.Text) & ","
                                Sql += "" & SqlText(ShowFormText(Me.Text)) & ","
                                Sql += "'" & "" & "',"      ' SN
                                Sql += "'" & "" & "',"      ' SNstatus
                                ' The whole line enters as a single stock-card row with blank
                                ' serial fields and Instock equal to Stquan.
                                Sql += "" & SqlNum(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                Sql += "" & tCurCost & ","
                                Sql += "" & tReduceitemmoney & ","
                                Sql += "'',"
                                Sql += "0,"
                                Sql += "0.0,"
                                Sql += "0.0,"
                                Sql += "0.0,"
                                Sql += "" & SqlText(myUserCode) & ","
                                Sql += "0.0 )"
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = Sql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If


                            ''''''''''''''' Adjust Costprice Paictice As ASN

                            If GridView.GetFocusedRowCellValue("SNtype") = "F" Then     ' Add LOT No.Expdate

                                ' ตรวจสอบ Item ทุกรายการ ว่า ใส่ Lot ครบหรือไม่
                                For aa2 = 0 To myDsRecvLot.Tables("Recvlotno").Rows.Count - 1
                                    If GridView.GetFocusedRowCellValue("Item") = myDsRecvLot.Tables("Recvlotno").Rows(aa2).Item("Item") Then
                                        tPacount = tPacount + 1
                                    End If
                                Next aa2

                                ' tPacount was reset to 0 before this row's branches, and the only
                                ' other branch that counts into it needs SNtype "Y", so the count
                                ' here is lots only. A line with no Recvlotno entries for its Item
                                ' stops the save uncommitted.
                                If tPacount = 0 Then
                                    MessageBox.Show(mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If

                                If myDsRecvLot.Tables("Recvlotno").Rows.Count > 0 Then
                                    For bb2 = 0 To myDsRecvLot.Tables("Recvlotno").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Item") Then

                                            ' The unit cost is the lot's total cost over its
                                            ' quantity, rounded to 2 places with Math.Round's
                                            ' default to-even rule; 1000 over 3 gives 333.33.
                                            ' Insumcost keeps the unrounded Lotamountcost, so
                                            ' Incost times Instock can differ from it by a few
                                            ' hundredths.
                                            roundCost = Math.Round(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotamountcost") / myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotquan"), 2)
                                            tSN = tSN + 1
                                            myCmd.Parameters.Clear()
                                            Sql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            Sql += " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            Sql += " Values (" & tSN & ","
                                            Sql += "" & SqlText(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                            Sql += "" & SqlText(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotlocation")) & ","
                                            Sql += "" & SqlText(CheckDate(TxtDays.DateTime)) & ","
                                            Sql += "" & SqlText(TxtTimes.Text) & ","
                                            Sql += "" & SqlText(Me.Name) & ","
                                            Sql += "" & SqlText(TxtDocno.Text) & ","
                                            Sql += "" & SqlText(ShowFormText(Me.Text)) & ","
                                            ' The lot number goes into Inseries, and SNstatus is
                                            ' 'Y', as for serials.
                                            Sql += "" & SqlText(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotno")) & ","
                                            Sql += "'" & "Y" & "',"
                                            Sql += "" & SqlNum(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotquan")) & ","
                                            Sql += "" & roundCost & ","
                                            Sql += "" & SqlNum(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotamountcost")) & ","
                                            Sql += "'',"
                                            Sql += "0,"
                                            Sql += "0.0,"
                                            Sql += "0.0,"
                                            Sql += "0.0,"
                                            Sql += "" & SqlText(myUserCode) & ","
                                            ' Lot rows start with Lotremain equal to Lotquan,
                                            ' unlike serial and single-line rows, which store 0.
                                            Sql += "" & SqlNum(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotquan")) & ")"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = Sql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With

                                            myCmd.Parameters.Clear()
                                            ' Each lot is also copied to Recvlotno under the saved
                                            ' document number, with Stcode taken from the lot
                                            ' entry rather than from the grid row.
                                            Sql = "Insert Into Recvlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost,Lotreducemoney,Lotamountcost,Expdate)"
                                            Sql += " Values (" & SqlText(TxtDocno.Text) & ","
                                            Sql += "" & SqlNum(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Item")) & ","
                                            Sql += "" & SqlText(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Stcode")) & ","
                                            Sql += "" & SqlText(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotno")) & ","
                                            Sql += "" & SqlText(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotlocation")) & ","
                                            Sql += "" & SqlNum(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotquan")) & ","
                                            Sql += "" & SqlNum(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotcost")) & ","
                                            Sql += "" & SqlNum(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotsumcost")) & ","
                                            Sql += "" & SqlNum(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotreducemoney")) & ","
                                            Sql += "" & SqlNum(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Lotamountcost")) & ","
                                            Sql += "" & SqlText(myDsRecvLot.Tables("Recvlotno").Rows(bb2).Item("Expdate")) & ")"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = Sql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With
                                        End If

                                    Next bb2
                                End If

                            End If
                        End If
                        ' Clears the counter before the next grid row.
                        tPacount = 0
                    End If
                End If

                GridView.MoveNext()
            Next


            ' Only View_cash rows whose Refdoc equals the final document number are written, and
            ' each adds one Cashdetail row. The Cashhead row is written only when the matching row
            ' is at index 0 of the table; it takes its total, comments and person from that row
            ' and uses Cashstatus '2'.
            For R = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(R).Item("Refdoc") Then
                    If R = 0 Then
                        myCmd.Parameters.Clear()
                        Sql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                        Sql += " Comments,Personcode,Personname,Usercode,BranchNo) "
                        Sql += "Values (" & SqlText(Me.Name) & ","
                        Sql += "" & SqlText(ShowFormText(Me.Text)) & ","
                        Sql += "" & SqlText(TxtDocno.Text) & ","
                        Sql += "'" & "2" & "',"
                        Sql += "" & SqlText(CheckDate(TxtDays.DateTime)) & ","
                        Sql += "" & SqlText(myRoundcode) & ","
                        Sql += "" & SqlText(myMachineNo) & ","
                        Sql += "" & SqlNum(myDsCash.Tables("View_cash").Rows(R).Item("Totalcashmoney")) & ","
                        Sql += "" & SqlText(myDsCash.Tables("View_cash").Rows(R).Item("Comments")) & ","
                        Sql += "" & SqlText(myDsCash.Tables("View_cash").Rows(R).Item("Personcode")) & ","
                        Sql += "" & SqlText(myDsCash.Tables("View_cash").Rows(R).Item("Personname")) & ","
                        Sql += "" & SqlText(myUserCode) & ","
                        Sql += "" & SqlText(myBranchNo) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = Sql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If

                    myCmd.Parameters.Clear()
                    Sql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                    Sql += "Values (" & SqlText(Me.Name) & ","
                    Sql += "" & SqlText(TxtDocno.Text) & ","
                    Sql += "" & SqlNum(myDsCash.Tables("View_cash").Rows(R).Item("Item")) & ","
                    Sql += "" & SqlText(myDsCash.Tables("View_cash").Rows(R).Item("Paytype")) & ","
                    Sql += "" & SqlText(myDsCash.Tables("View_cash").Rows(R).Item("Part")) & ","
                    Sql += "" & SqlText(myDsCash.Tables("View_cash").Rows(R).Item("Accnumber")) & ","
                    Sql += "" & SqlText(CheckDate(myDsCash.Tables("View_cash").Rows(R).Item("Accdays"))) & ","
                    Sql += "" & SqlNum(myDsCash.Tables("View_cash").Rows(R).Item("Cashmoney")) & ","
                    Sql += "" & SqlText(myDsCash.Tables("View_cash").Rows(R).Item("Acccode")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next R

            ''''''''''''''' Adjust Apcard Paictice As AP

            If ComboBuytype.SelectedIndex = 1 Then  ' Credit Yes
                ' The new Apcard Item is the supplier's highest Item plus 1, or 1 when the
                ' supplier has no rows; a maximum of 7 gives 8. Only SelectedIndex 1 of the
                ' buy-type list writes this row.
                tRefstcarditem = 0
                myCmd.Parameters.Clear()
                Sql = "Select Max(Item) As Maxitem From Apcard Where Apcode=" & SqlText(TxtApcode.Text)
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                        tRefstcarditem = mySqldr.Item("Maxitem")
                    End If
                End If
                mySqldr.Close()

                myCmd.Parameters.Clear()
                Sql = "Insert Into Apcard (Apcode,Item,Days,Times,Refdoc,Podoc,Dateline,Part,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit,Status)"
                Sql += "Values (" & SqlText(TxtApcode.Text) & ","
                Sql += "" & tRefstcarditem + 1 & ","
                Sql += "" & SqlText(CheckDate(TxtDays.DateTime)) & ","
                Sql += "" & SqlText(TxtTimes.Text) & ","
                Sql += "" & SqlText(TxtDocno.Text) & ","
                Sql += "" & SqlText(TxtPodoc.Text) & ","
                Sql += "" & SqlText(CheckDate(TxtDateline.DateTime)) & ","
                Sql += "" & SqlText(ShowFormText(Me.Text)) & ","
                ' The remaining amount is booked as both Totalmoney and Totalcredit, with payment,
                ' reduction and addition at zero and Status 'X'.
                Sql += "" & TxtTotalremain.Value & ","
                Sql += "0.0,"
                Sql += "0.0,"
                Sql += "0.0,"
                Sql += "" & TxtTotalremain.Value & ","
                Sql += "'" & "X" & "')"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If


            ' The log entry, with action code "A", goes through the same connection, command and
            ' transaction, so it commits or rolls back together with the document.
            myCmd.Parameters.Clear()
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select

            ' myFormParameterStrD ends up holding the supplier's Acccode, or an empty string when
            ' the supplier row is missing or its Acccode is NULL. It is a form-level field, so the
            ' value outlives this call.
            myFormParameterStrD = ""
            myCmd.Parameters.Clear()
            Sql = "Select * From Apcode Where Apcode=" & SqlText(TxtApcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr

                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Acccode")) = False Then myFormParameterStrD = mySqldr.Item("Acccode")
            End If
            mySqldr.Close()
            ' Parameters are cleared once more before AddStockTotal, which receives myTr, and
            ' AdditemFHD, both of which run before the commit.
            myCmd.Parameters.Clear()
            AddStockTotal(TxtDocno.Text, myTr)

            AdditemFHD()

            ' The commit makes every insert above permanent at once. Before this point, any
            ' exception sends control to the Catch, which rolls them all back.
            myTr.Commit()
            myConn.Close()

            GridView.MoveFirst()

            ' LinkToAccount runs after the commit and the close. If it or ClearText throws, the
            ' Catch still attempts a rollback, but the transaction is already committed, so the
            ' saved document stays.
            LinkToAccount()

            If myClearText = "Y" Then
                ClearText()
            End If

            ' Cleared only on success, so a failed save whose run update was rolled back draws the
            ' same next number again on retry.
            mChkrundoc = "N"

            Exit Sub
        Catch ex As Exception
            ' The message is mErrorMsg followed by the exception text. The rollback sits in its
            ' own Try, so a failing rollback cannot raise a second error out of the Catch.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
            Exit Sub
        Finally
            ' Finally runs on every exit from the Try, including the early Exit Sub paths, so the
            ' caption always returns to Add mode and the connection is closed even if it was
            ' already closed.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Turns value into a text parameter through Convert.ToString, so Nothing and DBNull become an
    ''' empty string rather than NULL, and numbers or dates are sent as text.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return SqlNum(Convert.ToString(value))
    End Function

    Private Function SqlNum(ByVal value As Object) As String
        ' Works through IDbCommand, so one helper serves the command types of all three providers.
        Dim cmd As IDbCommand = CType(myCmd, IDbCommand)
        Dim p As IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = "@p" & cmd.Parameters.Count
        ' Nothing becomes DBNull, so a missing grid cell is stored as NULL, while a DBNull value
        ' passes through unchanged.
        If value Is Nothing Then
            p.Value = DBNull.Value
        Else
            p.Value = value
        End If
        cmd.Parameters.Add(p)
        ' OleDb binds parameters by position and takes "?" as its marker, so for type 0 the order
        ' of SqlText and SqlNum calls must match the order of markers in the text. SQL Server and
        ' MySQL bind by the returned name.
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return p.ParameterName
    End Function

End Class
