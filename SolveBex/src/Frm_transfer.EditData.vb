Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves edits to an existing transfer document in one database transaction. It validates the
    ''' grid first and asks for confirmation. It then calls UpdateStockLocation with "RECALL",
    ''' rewrites the header, and calls RecalcStcardSN and RecalcStcardLot. It deletes this
    ''' document's detail and stock-card rows and rebuilds them from every grid row. It finishes
    ''' with UpdateStockLocation "CUT", the edit log and EdititemFHD before committing.
    ''' </summary>
    Private Sub EditData()
        ' When mCanedit is "N" the method leaves before any validation, prompt or database access.
        If mCanedit = "N" Then
            Exit Sub
        End If
        ' The document number is the key for every statement below. A blank or all-space number
        ' stops here, before any connection is opened.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Both grid passes walk rows by moving focus with MoveFirst/MoveNext and reading
        ' GetFocusedRowCellValue. The current handle is saved so the user's position can be
        ' restored after validation succeeds; an early exit below leaves focus on the offending
        ' row.
        Dim i As Integer = GridView.FocusedRowHandle
        GridView.MoveFirst()
        ' The loop runs RowCount times, reading the focused row and then advancing. Rows whose
        ' Stcode trims to empty are not checked, because the save pass skips them too.
        For k = 0 To GridView.RowCount - 1
            If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                ' A zero quantity on a row that has a stock code rejects the whole save before the
                ' user is even asked to confirm.
                If GridView.GetFocusedRowCellValue("Quan") = 0 Then
                    MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' A row whose source and destination locations are equal is rejected here. This
                ' check is in the first pass, but the blank-location check only comes in the save
                ' pass.
                If GridView.GetFocusedRowCellValue("Locationsrc") = GridView.GetFocusedRowCellValue("Locationdes") Then
                    MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
            GridView.MoveNext()
        Next
        ' Restores the focus saved above, so the confirmation prompt shows the grid where the user
        ' left it.
        GridView.FocusedRowHandle = i
        ' Confirmation comes after validation and before any connection is created, so answering
        ' No has no database effect.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' myDatabasetype selects the provider: 0 OleDb, 1 SqlClient, 2 MySQL. Only these three
        ' values create a fresh connection and command here. The same value picks the matching log
        ' routine near the end.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySQL As String = ""
        Try
            With myConn
                ' ConnectionString cannot be reassigned while a connection is open, so any open
                ' state is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Confirms the header row still exists before anything is changed. QuoteText doubles
            ' apostrophes so a document number like it's becomes it''s inside the literal.
            mySQL = "Select * From  Transferhead Where Docno='" & QuoteText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read advances to the first row, and HasRows tells whether the query returned
            ' anything. A missing header closes the reader and connection and stops before a
            ' transaction is begun.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub

            End If
            ' The reader must be closed before the transaction starts, because the same connection
            ' and command object are reused for every later statement.
            mySqldr.Close()
            ' Every write from here on is enlisted in myTr, so Commit at the end or Rollback in
            ' Catch applies to all of them together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Runs inside the transaction before the header update and before the old
            ' Transferdetail and Stcard rows are deleted, so it still sees the document as it was
            ' stored. The matching "CUT" call runs after the new rows are written.
            UpdateStockLocation(TxtDocno.Text, "RECALL", myTr)
            ' Rewrites the editable header fields. Text values go through QuoteText, the date
            ' through CheckDate, and Usercode comes from myUserCode. Docno itself is the filter
            ' and is not changed.
            mySQL = "Update Transferhead Set "
            mySQL &= "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mySQL &= "Times='" & QuoteText(TxtTimes.Text) & "',"
            mySQL = mySQL & "Refdoc='" & QuoteText(TxtRefdoc.Text) & "',"
            mySQL = mySQL & "Personcode='" & QuoteText(TxtPersoncode.Text) & "',"
            mySQL = mySQL & "Personname='" & QuoteText(TxtPersonname.Text) & "',"
            mySQL = mySQL & "Comments='" & QuoteText(TxtComments.Text) & "',"
            mySQL = mySQL & "Usercode='" & myUserCode & "' "
            mySQL = mySQL & " Where Docno ='" & QuoteText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' Both recalculations receive the open transaction. They run after the header update
            ' and before this document's Stcard rows are deleted below.
            RecalcStcardSN(myTr)
            RecalcStcardLot(myTr)
            ' All detail lines of the document are removed and then re-inserted from the grid.
            ' Lines deleted in the grid therefore disappear, and renumbered lines are stored
            ' fresh.
            mySQL = "Delete From Transferdetail "
            mySQL = mySQL & "Where Docno='" & QuoteText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' Only stock-card rows whose Refdoc is this document and whose Srcdoc equals this
            ' form's Name are deleted. Rows that other forms wrote under the same document number
            ' are kept.
            mySQL = "Delete From Stcard "
            mySQL = mySQL & "Where Refdoc='" & QuoteText(TxtDocno.Text) & "' And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' Second pass over the grid, this time writing rows. Focus is moved back to the first
            ' row because the validation pass left it past the last.
            GridView.MoveFirst()
            ' Holds the highest Stcarditem read from Stcard. New stock-card rows are numbered
            ' Maxitem + 1.
            Dim Maxitem As Integer
            ' Reuses the i declared earlier. Its saved focus handle was already restored above, so
            ' overwriting it here loses nothing.
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    ' Either location being blank aborts the save. Exit Sub still passes through
                    ' the Finally block, which resets the caption and closes the connection.
                    If Trim(GridView.GetFocusedRowCellValue("Locationsrc")).Length = 0 Or Trim(GridView.GetFocusedRowCellValue("Locationdes")).Length = 0 Then
                        MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    ' Rebuilds one detail line. Text columns are quoted, and decimal columns go
                    ' through NumberText so the separator is always a point. Item, Stitem and
                    ' Refstcarditem are concatenated as they come from the grid.
                    mySQL = "Insert Into Transferdetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,"
                    mySQL = mySQL & " Stminus,Cuttype,Costtype,Stdcost,SNtype,SN,Quan,Stquan,Locationsrc,Locationdes,Refstcarditem)"
                    mySQL = mySQL & " Values ('" & QuoteText(TxtDocno.Text) & "',"
                    mySQL = mySQL & "" & GridView.GetFocusedRowCellValue("Item") & ","
                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stdes")) & "',"
                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stgroupcode")) & "',"
                    mySQL = mySQL & "" & GridView.GetFocusedRowCellValue("Stitem") & ","
                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Usecount")) & "',"
                    mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    ' Mid keeps only the first character of each flag column, so a cell holding
                    ' "Yes" is stored as "Y". The same applies to Cuttype, Costtype and SNtype
                    ' below.
                    mySQL = mySQL & "'" & Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1) & "',"
                    mySQL = mySQL & "'" & Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1) & "',"
                    mySQL = mySQL & "'" & Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1) & "',"
                    mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost")) & ","
                    mySQL = mySQL & "'" & Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) & "',"
                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("SN")) & "',"
                    mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Quan")) & ","
                    mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Locationsrc")) & "',"
                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Locationdes")) & "',"
                    mySQL = mySQL & "" & GridView.GetFocusedRowCellValue("Refstcarditem") & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    ' Reset for each row, so a row that writes no stock-card entries never carries
                    ' a number over from the previous row.
                    Maxitem = 0
                    ' Stock-card movements are written only for a positive quantity, a Stcode
                    ' other than "-", and Cuttype "Y". Any other row keeps its detail line but
                    ' produces no Stcard rows.
                    If GridView.GetFocusedRowCellValue("Quan") > 0 Then
                        If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                            ' Declared inside the If, so each row starts with a zero remainder and
                            ' an empty lot number.
                            Dim Lotremain As Decimal = 0
                            Dim LotNumber As String = ""
                            If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                                ' The SNtype value picks one of three movement shapes: "Y" moves a
                                ' single serial-numbered unit, "N" moves a plain quantity, and "F"
                                ' moves part of a lot. Any other value writes no Stcard rows.
                                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                    ' The next Stcarditem is taken as MAX + 1 inside the
                                    ' transaction. An empty Stcard returns NULL, Maxitem stays 0,
                                    ' and the first row gets 1; a current maximum of 57 gives 58.
                                    mySQL = "Select Max(Stcarditem) As Maxitem From Stcard "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySQL
                                        .Connection = myConn
                                        .Transaction = myTr
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        If Not IsDBNull(mySqldr.Item("Maxitem")) Then Maxitem = mySqldr.Item("Maxitem")
                                    End If
                                    mySqldr.Close()
                                    ' Clears SNstatus to 'N' on every stock-card row for this
                                    ' stock code whose Inseries is the serial. This happens in all
                                    ' locations and before the pair of new rows is inserted.
                                    mySQL = "Update Stcard Set SNstatus='N' Where Stcode ='" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "' "
                                    mySQL = mySQL & " And Inseries ='" & QuoteText(GridView.GetFocusedRowCellValue("SN")) & "' "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySQL
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                    ' Outgoing row at the source location. Inseries and SNstatus
                                    ' are blank and the in-columns are zero. Outseries is the
                                    ' serial and Refstcarditem takes the grid Item. Outstock is
                                    ' 1.0, so Outcost and Outsumcost are both Stdcost.
                                    mySQL = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                    mySQL = mySQL & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                    mySQL = mySQL & " Values (" & Maxitem + 1 & ","
                                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Locationsrc")) & "',"
                                    mySQL = mySQL & "'" & CheckDate(TxtDays.DateTime) & "',"
                                    mySQL = mySQL & "'" & TxtTimes.Text & "',"
                                    mySQL = mySQL & "'" & Me.Name & "',"
                                    mySQL = mySQL & "'" & QuoteText(TxtDocno.Text) & "',"
                                    mySQL = mySQL & "'" & ShowFormText(Me.Text) & "',"
                                    mySQL = mySQL & "" & "''" & ","
                                    mySQL = mySQL & "" & "''" & ","
                                    mySQL = mySQL & "" & "0.0" & ","
                                    mySQL = mySQL & "" & "0.0" & ","
                                    mySQL = mySQL & "" & "0.0" & ","
                                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("SN")) & "',"
                                    mySQL = mySQL & "" & GridView.GetFocusedRowCellValue("Item") & ","
                                    mySQL = mySQL & "" & "1.0" & ","
                                    mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                    mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                    mySQL = mySQL & "'" & myUserCode & "',"
                                    mySQL = mySQL & "" & "0.0" & ")"
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySQL
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                    ' MAX is read again after the outgoing insert, so the incoming
                                    ' row follows it. If the outgoing row got 58, this read
                                    ' returns 58 and the destination row gets 59.
                                    mySQL = "Select Max(Stcarditem) As Maxitem From Stcard "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySQL
                                        .Connection = myConn
                                        .Transaction = myTr
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        If Not IsDBNull(mySqldr.Item("Maxitem")) Then Maxitem = mySqldr.Item("Maxitem")
                                    End If
                                    mySqldr.Close()
                                    ' Incoming row at the destination location. It carries the
                                    ' serial in Inseries with SNstatus 'Y', Instock 1.0 and Incost
                                    ' equal to Insumcost equal to Stdcost. Outseries is empty, the
                                    ' out-columns are zero, and Lotremain is 0.
                                    mySQL = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                    mySQL = mySQL & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                    mySQL = mySQL & " Values (" & Maxitem + 1 & ","
                                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Locationdes")) & "',"
                                    mySQL = mySQL & "'" & CheckDate(TxtDays.DateTime) & "',"
                                    mySQL = mySQL & "'" & TxtTimes.Text & "',"
                                    mySQL = mySQL & "'" & Me.Name & "',"
                                    mySQL = mySQL & "'" & QuoteText(TxtDocno.Text) & "',"
                                    mySQL = mySQL & "'" & ShowFormText(Me.Text) & "',"
                                    mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("SN")) & "',"
                                    mySQL = mySQL & "" & "'Y'" & ","
                                    mySQL = mySQL & "" & "1.0" & ","
                                    mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                    mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                    mySQL = mySQL & "" & "''" & ","
                                    mySQL = mySQL & "" & "0.0" & ","
                                    mySQL = mySQL & "" & "0.0" & ","
                                    mySQL = mySQL & "" & "0.0" & ","
                                    mySQL = mySQL & "" & "0.0" & ","
                                    mySQL = mySQL & "'" & myUserCode & "',"
                                    mySQL = mySQL & "" & "0.0" & ")"
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySQL
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                Else
                                    ' Quantity-based movement. It uses Stquan, not the Quan column
                                    ' checked above, and writes no serial or lot data and no
                                    ' Refstcarditem link.
                                    If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                                        mySQL = "Select Max(Stcarditem) As Maxitem From Stcard "
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySQL
                                            .Connection = myConn
                                            .Transaction = myTr
                                            mySqldr = .ExecuteReader
                                        End With
                                        mySqldr.Read()
                                        If mySqldr.HasRows = True Then
                                            If Not IsDBNull(mySqldr.Item("Maxitem")) Then Maxitem = mySqldr.Item("Maxitem")
                                        End If
                                        mySqldr.Close()
                                        mySQL = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                        mySQL = mySQL & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                        mySQL = mySQL & " Values (" & Maxitem + 1 & ","
                                        mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                                        mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Locationsrc")) & "',"
                                        mySQL = mySQL & "'" & CheckDate(TxtDays.DateTime) & "',"
                                        mySQL = mySQL & "'" & TxtTimes.Text & "',"
                                        mySQL = mySQL & "'" & Me.Name & "',"
                                        mySQL = mySQL & "'" & QuoteText(TxtDocno.Text) & "',"
                                        mySQL = mySQL & "'" & ShowFormText(Me.Text) & "',"
                                        mySQL = mySQL & "" & "''" & ","
                                        mySQL = mySQL & "" & "''" & ","
                                        mySQL = mySQL & "" & "0.0" & ","
                                        mySQL = mySQL & "" & "0.0" & ","
                                        mySQL = mySQL & "" & "0.0" & ","
                                        mySQL = mySQL & "" & "''" & ","
                                        mySQL = mySQL & "" & "0.0" & ","
                                        ' Outstock is Stquan, Outcost is the unit Stdcost, and
                                        ' Outsumcost is their product: Stdcost 12.5 and Stquan 4
                                        ' give 50.
                                        mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                        mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost") * GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        mySQL = mySQL & "'" & myUserCode & "',"
                                        mySQL = mySQL & "" & "0.0" & ")"
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySQL
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With
                                        ' Re-read so the destination row gets the next number
                                        ' after the source row just inserted.
                                        mySQL = "Select Max(Stcarditem) As Maxitem From Stcard "
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySQL
                                            .Connection = myConn
                                            .Transaction = myTr
                                            mySqldr = .ExecuteReader
                                        End With
                                        mySqldr.Read()
                                        If mySqldr.HasRows = True Then
                                            If Not IsDBNull(mySqldr.Item("Maxitem")) Then Maxitem = mySqldr.Item("Maxitem")
                                        End If
                                        mySqldr.Close()
                                        ' Incoming mirror of the source row. Instock, Incost and
                                        ' Insumcost hold Stquan, Stdcost and their product, and
                                        ' the out-columns are zero.
                                        mySQL = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                        mySQL = mySQL & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                        mySQL = mySQL & " Values (" & Maxitem + 1 & ","
                                        mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                                        mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Locationdes")) & "',"
                                        mySQL = mySQL & "'" & CheckDate(TxtDays.DateTime) & "',"
                                        mySQL = mySQL & "'" & TxtTimes.Text & "',"
                                        mySQL = mySQL & "'" & Me.Name & "',"
                                        mySQL = mySQL & "'" & QuoteText(TxtDocno.Text) & "',"
                                        mySQL = mySQL & "'" & ShowFormText(Me.Text) & "',"
                                        mySQL = mySQL & "" & "''" & ","
                                        mySQL = mySQL & "" & "''" & ","
                                        mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                        mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost") * GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        mySQL = mySQL & "'" & "" & "',"
                                        mySQL = mySQL & "" & "0.0" & ","
                                        mySQL = mySQL & "" & "0.0" & ","
                                        mySQL = mySQL & "" & "0.0" & ","
                                        mySQL = mySQL & "" & "0.0" & ","
                                        mySQL = mySQL & "'" & myUserCode & "',"
                                        mySQL = mySQL & "" & "0.0" & ")"
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySQL
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With
                                    Else
                                        ' Lot movement. The lot being drawn from is the Stcard row
                                        ' whose Stcarditem equals the grid's Refstcarditem for the
                                        ' same stock code.
                                        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                            ' The number is read before the lot lookup. The lookup
                                            ' only selects, so the value is still current when the
                                            ' outgoing row is inserted.
                                            mySQL = "Select Max(Stcarditem) As Maxitem From Stcard "
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mySQL
                                                .Connection = myConn
                                                .Transaction = myTr
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()
                                            If mySqldr.HasRows = True Then
                                                If Not IsDBNull(mySqldr.Item("Maxitem")) Then Maxitem = mySqldr.Item("Maxitem")
                                            End If
                                            mySqldr.Close()
                                            ' Reset before the lookup. If the referenced row is
                                            ' not found, Lotremain stays 0 and any positive Stquan
                                            ' fails the check below.
                                            Lotremain = 0
                                            LotNumber = ""
                                            mySQL = "Select * From Stcard  "
                                            mySQL = mySQL & "  Where Stcode ='" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "' "
                                            mySQL = mySQL & " And Stcarditem =" & GridView.GetFocusedRowCellValue("Refstcarditem") & " "
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mySQL
                                                .Connection = myConn
                                                .Transaction = myTr
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()
                                            If mySqldr.HasRows = True Then
                                                If Not IsDBNull(mySqldr.Item("Lotremain")) Then Lotremain = mySqldr.Item("Lotremain")
                                                ' The lot row's Inseries becomes the Outseries of
                                                ' the outgoing row, tying the movement back to the
                                                ' lot it came from.
                                                LotNumber = mySqldr.Item("Inseries")
                                            End If
                                            mySqldr.Close()
                                            ' Rejects taking more than the lot still holds:
                                            ' Lotremain 10 and Stquan 12 give -2 and the save
                                            ' stops. Lotremain 10 and Stquan 10 give exactly 0,
                                            ' which is allowed.
                                            If Lotremain - GridView.GetFocusedRowCellValue("Stquan") < 0 Then
                                                MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                Exit Sub
                                            End If
                                            ' Outgoing row at the source. Outseries is the lot
                                            ' number and Refstcarditem points at the lot row.
                                            ' Outstock, Outcost and Outsumcost are Stquan, Stdcost
                                            ' and Stdcost × Stquan.
                                            mySQL = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            mySQL = mySQL & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            mySQL = mySQL & " Values (" & Maxitem + 1 & ","
                                            mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                                            mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Locationsrc")) & "',"
                                            mySQL = mySQL & "'" & CheckDate(TxtDays.DateTime) & "',"
                                            mySQL = mySQL & "'" & TxtTimes.Text & "',"
                                            mySQL = mySQL & "'" & Me.Name & "',"
                                            mySQL = mySQL & "'" & QuoteText(TxtDocno.Text) & "',"
                                            mySQL = mySQL & "'" & ShowFormText(Me.Text) & "',"
                                            mySQL = mySQL & "" & "''" & ","
                                            mySQL = mySQL & "" & "''" & ","
                                            mySQL = mySQL & "" & "0.0" & ","
                                            mySQL = mySQL & "" & "0.0" & ","
                                            mySQL = mySQL & "" & "0.0" & ","
                                            mySQL = mySQL & "'" & QuoteText(LotNumber) & "',"
                                            mySQL = mySQL & "" & GridView.GetFocusedRowCellValue("Refstcarditem") & ","
                                            mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                            mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                            mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost") * GridView.GetFocusedRowCellValue("Stquan")) & ","
                                            mySQL = mySQL & "'" & myUserCode & "',"
                                            mySQL = mySQL & "" & "0.0" & ")"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mySQL
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With
                                            ' Writes the reduced remainder back to the lot row. A
                                            ' remainder of exactly 0 marks it SNstatus 'N';
                                            ' anything left keeps it 'Y'. For example, 10 − 4
                                            ' leaves 6 with 'Y', and 10 − 10 leaves 0 with 'N'.
                                            If Lotremain - GridView.GetFocusedRowCellValue("Stquan") = 0 Then
                                                mySQL = "Update Stcard Set Lotremain=" & NumberText(Lotremain - GridView.GetFocusedRowCellValue("Stquan")) & " ,"
                                                mySQL = mySQL & "SNstatus='N' "
                                                mySQL = mySQL & " Where Stcode ='" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "' "
                                                mySQL = mySQL & " And Stcarditem =" & GridView.GetFocusedRowCellValue("Refstcarditem") & " "
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = mySQL
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                            Else
                                                mySQL = "Update Stcard Set Lotremain=" & NumberText(Lotremain - GridView.GetFocusedRowCellValue("Stquan")) & ", "
                                                mySQL = mySQL & "SNstatus='Y' "
                                                mySQL = mySQL & "  Where Stcode ='" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "' "
                                                mySQL = mySQL & " And Stcarditem =" & GridView.GetFocusedRowCellValue("Refstcarditem") & " "
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = mySQL
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                            End If
                                            ' Re-read after the source insert so the destination
                                            ' row is numbered after it.
                                            mySQL = "Select Max(Stcarditem) As Maxitem From Stcard "
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mySQL
                                                .Connection = myConn
                                                .Transaction = myTr
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()
                                            If mySqldr.HasRows = True Then
                                                If Not IsDBNull(mySqldr.Item("Maxitem")) Then Maxitem = mySqldr.Item("Maxitem")
                                            End If
                                            mySqldr.Close()
                                            ' Incoming row at the destination. Its Inseries is the
                                            ' grid's SN rather than LotNumber, its SNstatus is
                                            ' 'Y', and it links to the lot row through
                                            ' Refstcarditem.
                                            mySQL = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            mySQL = mySQL & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            mySQL = mySQL & " Values (" & Maxitem + 1 & ","
                                            mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                                            mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("Locationdes")) & "',"
                                            mySQL = mySQL & "'" & CheckDate(TxtDays.DateTime) & "',"
                                            mySQL = mySQL & "'" & TxtTimes.Text & "',"
                                            mySQL = mySQL & "'" & Me.Name & "',"
                                            mySQL = mySQL & "'" & QuoteText(TxtDocno.Text) & "',"
                                            mySQL = mySQL & "'" & ShowFormText(Me.Text) & "',"
                                            mySQL = mySQL & "'" & QuoteText(GridView.GetFocusedRowCellValue("SN")) & "',"
                                            mySQL = mySQL & "" & "'Y'" & ","
                                            mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                            mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                            mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stdcost") * GridView.GetFocusedRowCellValue("Stquan")) & ","
                                            mySQL = mySQL & "'" & "" & "',"
                                            mySQL = mySQL & "" & GridView.GetFocusedRowCellValue("Refstcarditem") & ","
                                            mySQL = mySQL & "" & "0.0" & ","
                                            mySQL = mySQL & "" & "0.0" & ","
                                            mySQL = mySQL & "" & "0.0" & ","
                                            mySQL = mySQL & "'" & myUserCode & "',"
                                            ' Lotremain starts at the moved quantity, so the
                                            ' destination row can serve as a lot itself. Moving 4
                                            ' units gives the new row a Lotremain of 4.
                                            mySQL = mySQL & "" & NumberText(GridView.GetFocusedRowCellValue("Stquan")) & ")"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mySQL
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With
                                        End If
                                    End If
                                End If
                            End If
                            Lotremain = 0
                        End If
                    End If
                End If
                ' Advances focus for every row, including skipped ones, so the loop's count and
                ' the focused row stay in step.
                GridView.MoveNext()
            Next
            ' Runs after all new detail and Stcard rows exist, inside the same transaction,
            ' mirroring the "RECALL" call made before they were replaced.
            UpdateStockLocation(TxtDocno.Text, "CUT", myTr)
            ' The log entry uses action code "E" and shares the connection, command and
            ' transaction, so it commits or rolls back together with the edit.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select
            ' Runs inside the Try before Commit, so an exception thrown here still reaches the
            ' Catch and its rollback.
            EdititemFHD()
            ' Commit makes every header, detail, stock-card and log change permanent at once.
            ' Closing here and again in Finally is harmless, because closing an already-closed
            ' ADO.NET connection does nothing.
            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()
            ' After a successful save the form is cleared only when myClearText is "Y". mChkrundoc
            ' is set to "N" either way.
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            ' Any provider or conversion error shows the message and then attempts a rollback. The
            ' empty inner Catch discards errors from Rollback itself, such as when no transaction
            ' was begun in this call.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on success, on an exception, and on each Exit Sub inside the Try (missing
            ' header, blank location, insufficient lot). The caption is always returned to Add
            ' mode and the connection closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Converts any value to text and doubles each apostrophe so it can sit inside a single-quoted
    ''' SQL literal: it's becomes it''s. Convert.ToString turns Nothing and DBNull into an empty
    ''' string, so empty cells become ''.
    ''' </summary>
    Private Function QuoteText(ByVal mValue As Object) As String
        Return Replace(Convert.ToString(mValue), "'", "''")
    End Function

    ''' <summary>
    ''' Formats a value as a decimal with the invariant culture, so 1234.5 is written as "1234.5"
    ''' even where the locale uses a comma. A value CDec cannot convert throws, which EditData's
    ''' Catch turns into a rollback.
    ''' </summary>
    Private Function NumberText(ByVal mValue As Object) As String
        Return CDec(mValue).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
