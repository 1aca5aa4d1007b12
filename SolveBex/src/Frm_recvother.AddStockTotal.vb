' Posts a receipt document's detail lines into running stock, inside the caller's transaction
' myTr. AddStockTotal loads the document's detail rows and, for each line with Cuttype "Y", reads
' the item's current Stocktotal and Stocklocation rows. It then computes the new total quantity
' and cost according to Costtype, updates or inserts the Stocktotal row, and adds to per-location
' quantities. Those location updates use one location for SNType "N", serial counts per location
' for "Y", and lot quantity sums per location for "F". All statements share the form's myConn,
' myCmd, mySqldr and myAdapter, so each reader is closed before myCmd runs again. QuoteStockText
' escapes every text value spliced into the SQL literals.
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

#Region "AddStockTotal"
    Private Sub AddStockTotal(ByVal mDocno As String, myTr As Object)
        ' A setting of "N" turns stock posting off entirely, so nothing is read or written.
        If myCalcStockTotal = "N" Then Exit Sub
        ' A blank document number would match no detail rows, so the method returns before any
        ' query is built.
        If Trim(mDocno).Length = 0 Then Exit Sub
        Dim s As String
        Dim mQuan1 As Decimal
        Dim mQuan2 As Decimal
        Dim mTotalQuan As Decimal
        Dim mTotalcost As Decimal
        Dim mSumCost As Decimal
        Dim blHaveStockClev As Boolean
        Dim blHaveStockLocation As Boolean
        Dim mCost As Decimal

        s = ""
        s = "Select * From Recvotherdetail " & _
            "Where Docno='" & QuoteStockText(mDocno) & "' " & _
            "Order By Item"
        ' The provider is chosen by myDatabasetype: 0 is OleDb, 1 is SqlClient and 2 is MySQL, and
        ' only these three are handled. The command is given myTr because a command on a
        ' connection with an open local transaction must be enlisted in it, and SqlClient refuses
        ' to run it otherwise.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(s, myConn, myTr)
            Case 1
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(s, myConn, myTr)
            Case 2
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(s, myConn, myTr)
        End Select
        Dim myData As New DataSet
        ' Fill copies every detail row into memory first, so the shared adapter and command can be
        ' reused for other queries while the loop runs.
        myAdapter.Fill(myData, "Recvotherdetail")

        ' A document with no detail lines changes nothing, and the method leaves before the Try
        ' block.
        If myData.Tables("Recvotherdetail").Rows.Count = 0 Then Exit Sub

        ' These accumulators are set once here, not per line, so a line whose Costtype is none of
        ' "1" to "4" writes whatever values the previous line left, or zeros for the first line.
        mCost = 0
        mSumCost = 0
        mTotalQuan = 0
        mQuan1 = 0
        mQuan2 = 0
        mTotalcost = 0

        Try
            Dim i As Integer
            ' Lines are taken in Item order, and a line whose Cuttype is anything other than "Y"
            ' is skipped with no stock change.
            For i = 0 To myData.Tables("Recvotherdetail").Rows.Count - 1
                If myData.Tables("Recvotherdetail").Rows(i)("Cuttype") = "Y" Then
                    '------------------------------------mQuan1------------------------------------------
                    blHaveStockClev = False
                    blHaveStockLocation = False
                    ' This looks up the current quantity at the line's own location; mQuan1 and
                    ' blHaveStockLocation later decide between an update and an insert for the
                    ' SNType "N" case.
                    s = "Select * From Stocklocation Where Stcode = '" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "' And "
                    s = s + "Locationcode = '" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Locationcode")) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = s
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    ' The return value of Read is ignored; HasRows tells whether a matching row
                    ' existed, and only the first matching row's Quan is used.
                    mySqldr.Read()
                    mQuan1 = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            mQuan1 = mySqldr.Item("Quan")
                            blHaveStockLocation = True
                        End If
                    End If
                    ' The reader must be closed before myCmd executes the next statement on the
                    ' same connection.
                    mySqldr.Close()
                    '---------------------------------------------------------------------------------------
                    s = "Select * From Stocktotal " & _
                        "Where Stcode = '" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "' "

                    ' This reads the item's running totals across all locations: Totalquan goes to
                    ' mQuan2 and Sumcost goes to mTotalcost.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = s
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' These are reset per line so that an item with no Stocktotal row starts from
                    ' zero rather than from the previous item's totals.
                    mQuan2 = 0
                    mTotalcost = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            mQuan2 = mySqldr.Item("Totalquan")
                            mTotalcost = mySqldr.Item("Sumcost")
                            blHaveStockClev = True
                        End If
                    End If
                    mySqldr.Close()
                    '------------------------------------------------------------------------------------------
                    If myData.Tables("Recvotherdetail").Rows(i)("Costtype") = "1" Then
                        '-----------------------Costtype = 1 ------------------------------------------------------
                        mCost = myData.Tables("Recvotherdetail").Rows(i)("Cost")
                        ' With Costtype "1", the line's Cost becomes the item cost and the whole
                        ' stock is revalued at it. For example, an existing 10 units plus a Stquan
                        ' of 5 at Cost 3 gives Totalquan 15 and Sumcost 45.
                        mTotalQuan = mQuan2 + myData.Tables("Recvotherdetail").Rows(i)("Stquan")
                        mSumCost = mCost * mTotalQuan
                    End If

                    ' Costtype "2" is a weighted average using the line's Sumcost. For example, an
                    ' existing Sumcost of 100 over 10 units plus a line Sumcost of 60 for 5 units
                    ' gives 160 / 15, which is about 10.6667, stored as Cost 10.67.
                    If myData.Tables("Recvotherdetail").Rows(i)("Costtype") = "2" Then
                        '--------------------------------------Costtype = 2---------------------------------------------
                        mCost = 0
                        mSumCost = mTotalcost + myData.Tables("Recvotherdetail").Rows(i)("Sumcost")
                        mTotalQuan = mQuan2 + myData.Tables("Recvotherdetail").Rows(i)("Stquan")
                        ' When the combined quantity is zero the division is skipped and Cost
                        ' stays 0, so a line that cancels the existing quantity exactly does not
                        ' divide by zero.
                        If mTotalQuan <> 0 Then
                            mCost = mSumCost / mTotalQuan
                        End If
                    End If

                    ' Costtype "3" adds only the quantity; the stored Cost and Sumcost for the
                    ' item are both written as 0.
                    If myData.Tables("Recvotherdetail").Rows(i)("Costtype") = "3" Then
                        '--------------------------------------Costtype = 3---------------------------------------------
                        mSumCost = 0
                        mTotalQuan = mQuan2 + myData.Tables("Recvotherdetail").Rows(i)("Stquan")
                        mCost = 0
                    End If

                    ' Costtype "4" is the same weighted average as "2", but it adds the line's
                    ' Amount instead of its Sumcost. For example, 100 + 40 over 10 + 10 units
                    ' gives Cost 7.
                    If myData.Tables("Recvotherdetail").Rows(i)("Costtype") = "4" Then
                        '--------------------------------------Costtype = 4---------------------------------------------
                        mCost = 0
                        mSumCost = mTotalcost + myData.Tables("Recvotherdetail").Rows(i)("Amount")
                        mTotalQuan = mQuan2 + myData.Tables("Recvotherdetail").Rows(i)("Stquan")
                        If mTotalQuan <> 0 Then
                            mCost = mSumCost / mTotalQuan
                        End If
                    End If

                    '------------------------------------------------------------------------------------------------

                    If blHaveStockClev = True Then
                        ' blHaveStockClev is true only when a Stocktotal row for this Stcode was
                        ' found above, so each item keeps a single Stocktotal row: it is updated
                        ' if present and inserted otherwise.
                        s = "Update Stocktotal Set "
                        ' InvariantCulture keeps "." as the decimal separator whatever the
                        ' machine's locale, since a comma such as "10,5" would be read as two SQL
                        ' values.
                        s = s & "Totalquan = " & mTotalQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        ' Only Cost is rounded, to 2 places with .NET's default
                        ' round-half-to-even, so 2.345 becomes 2.34. Totalquan and Sumcost are
                        ' written unrounded.
                        s = s & "Cost = " & Math.Round(mCost, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        s = s & "Sumcost = " & mSumCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                        s = s & "Where Stcode = '" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "' "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = s
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    Else
                        ' An insert starts from mQuan2 = 0 and mTotalcost = 0, so its figures come
                        ' from this line alone.
                        s = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                        s = s & " Values ('" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "',"
                        s = s & "" & mTotalQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        s = s & "" & Math.Round(mCost, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        s = s & "" & mSumCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = s
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    End If

                    '-------------------------------------Add Stocklocation--------------------------------------------
                    If myData.Tables("Recvotherdetail").Rows(i)("SNType") = "N" Then
                        '---------------------------N--------------------------------------
                        If blHaveStockLocation = True Then
                            ' For SNType "N", the whole Stquan is added to the line's own
                            ' location. For example, an existing Quan of 4 plus a Stquan of 6
                            ' gives 10.
                            s = "Update Stocklocation Set Quan = " & CDec(mQuan1 + myData.Tables("Recvotherdetail").Rows(i)("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            s = s & "Where Stcode = '" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "' And "
                            s = s + "Locationcode = '" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Locationcode")) & "' "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = s
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With

                        Else
                            ' When there is no location row, mQuan1 is still 0 from the lookup, so
                            ' the inserted Quan is simply the line's Stquan.
                            s = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                            s = s & " Values ('" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "',"
                            s = s & "'" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Locationcode")) & "',"
                            s = s & "" & CDec(mQuan1 + myData.Tables("Recvotherdetail").Rows(i)("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = s
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With

                        End If
                    ElseIf myData.Tables("Recvotherdetail").Rows(i)("SNType") = "Y" Then
                        '---------------------------Y--------------------------------------------------------------------
                        s = "Select  SNLocation,Count(*) As QTY  From RecvotherSN " & _
                                               "Where Docno='" & QuoteStockText(mDocno) & "' "
                        ' Item is spliced in unquoted, as a number. The query counts this line's
                        ' serial records per SNLocation, and each count is what that location
                        ' receives.
                        s = s + "And Item = " & myData.Tables("Recvotherdetail").Rows(i)("Item") & " "
                        s = s + "Group By  SNLocation  Order by SNLocation "

                        Select Case myDatabasetype
                            Case 0
                                myAdapter = New OleDb.OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDb.OleDbCommand(s, myConn, myTr)
                            Case 1
                                myAdapter = New SqlClient.SqlDataAdapter
                                myAdapter.SelectCommand = New SqlClient.SqlCommand(s, myConn, myTr)
                            Case 2
                                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(s, myConn, myTr)
                        End Select
                        ' Reassigning the shared myAdapter does not affect the outer loop, because
                        ' the detail rows were already copied into myData.
                        Dim SNData As New DataSet
                        myAdapter.Fill(SNData, "RecvotherSN")

                        Dim j As Integer
                        ' For each location group the existing Quan is looked up again. For
                        ' example, 3 serials at location A and 2 at location B add 3 to A and 2 to
                        ' B; Stocktotal was still raised by the full Stquan above.
                        For j = 0 To SNData.Tables("RecvotherSN").Rows.Count - 1
                            '------------------------------------mQuan1------------------------------------------
                            blHaveStockLocation = False
                            s = "Select * From Stocklocation Where Stcode = '" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "' And "
                            s = s + "Locationcode = '" & QuoteStockText(SNData.Tables("RecvotherSN").Rows(j)("SNLocation")) & "' "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = s
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            mQuan1 = 0
                            If mySqldr.HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                    mQuan1 = mySqldr.Item("Quan")
                                    blHaveStockLocation = True
                                End If
                            End If
                            mySqldr.Close()

                            If blHaveStockLocation = True Then
                                ' The serial count for this location is added to its current
                                ' quantity.
                                s = "Update Stocklocation Set Quan = " & CDec(mQuan1 + SNData.Tables("RecvotherSN").Rows(j)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                s = s & "Where Stcode = '" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "' And "
                                s = s + "Locationcode = '" & QuoteStockText(SNData.Tables("RecvotherSN").Rows(j)("SNLocation")) & "' "

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = s
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With

                            Else
                                s = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                s = s & " Values ('" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "',"
                                s = s & "'" & QuoteStockText(SNData.Tables("RecvotherSN").Rows(j)("SNLocation")) & "',"
                                ' A new location row gets exactly the counted quantity, since
                                ' nothing was there before.
                                s = s & "" & CDec(SNData.Tables("RecvotherSN").Rows(j)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = s
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With

                            End If
                        Next
                    ElseIf myData.Tables("Recvotherdetail").Rows(i)("SNType") = "F" Then
                        '---------------------------F--------------------------------------------------------------------

                        s = "Select  Lotlocation,Sum(Lotquan) As QTY  From Recvotherlotno " & _
                                               "Where Docno='" & QuoteStockText(mDocno) & "' "
                        ' Lot rows are matched on document, Stcode and Item, and Lotquan is summed
                        ' per Lotlocation, so several lots at one location add up to a single
                        ' increase.
                        s = s + "And Stcode = '" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "' "
                        s = s + "And Item = " & myData.Tables("Recvotherdetail").Rows(i)("Item") & " "
                        s = s + "Group By  Lotlocation Order by Lotlocation"

                        Select Case myDatabasetype
                            Case 0
                                myAdapter = New OleDb.OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDb.OleDbCommand(s, myConn, myTr)
                            Case 1
                                myAdapter = New SqlClient.SqlDataAdapter
                                myAdapter.SelectCommand = New SqlClient.SqlCommand(s, myConn, myTr)
                            Case 2
                                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(s, myConn, myTr)
                        End Select
                        Dim LotData As New DataSet
                        myAdapter.Fill(LotData, "Recvotherlotno")

                        Dim j As Integer
                        ' This mirrors the serial loop, but each location receives the summed lot
                        ' quantity instead of a count.
                        For j = 0 To LotData.Tables("Recvotherlotno").Rows.Count - 1
                            '------------------------------------mQuan1------------------------------------------
                            blHaveStockLocation = False
                            s = "Select * From Stocklocation Where Stcode = '" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "' And "
                            s = s + "Locationcode = '" & QuoteStockText(LotData.Tables("Recvotherlotno").Rows(j)("Lotlocation")) & "' "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = s
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            mQuan1 = 0
                            If mySqldr.HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                    mQuan1 = mySqldr.Item("Quan")
                                    blHaveStockLocation = True
                                End If
                            End If
                            mySqldr.Close()

                            If blHaveStockLocation = True Then
                                ' For example, lots of 2 and 3 at a location that already holds 5
                                ' set its Quan to 10.
                                s = "Update Stocklocation Set Quan = " & CDec(mQuan1 + LotData.Tables("Recvotherlotno").Rows(j)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                s = s & "Where Stcode = '" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "' And "
                                s = s + "Locationcode = '" & QuoteStockText(LotData.Tables("Recvotherlotno").Rows(j)("Lotlocation")) & "' "

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = s
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With

                            Else
                                s = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                s = s & " Values ('" & QuoteStockText(myData.Tables("Recvotherdetail").Rows(i)("Stcode")) & "',"
                                s = s & "'" & QuoteStockText(LotData.Tables("Recvotherlotno").Rows(j)("Lotlocation")) & "',"
                                ' A location with no existing row is created holding just the
                                ' summed lot quantity.
                                s = s & "" & CDec(LotData.Tables("Recvotherlotno").Rows(j)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = s
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With

                            End If
                        Next

                    End If
                End If

            Next
        Catch ex As Exception
            ' The error is passed up: the caller shows it and rolls myTr back instead of committing.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            ' A bare Throw keeps the original stack trace. The reader is closed first so the
            ' connection has no open reader when the caller rolls back.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Returns the value as text ready to sit between single quotes in a SQL literal. Nothing and
    ''' DBNull become an empty string, which gives the literal ''.
    ''' </summary>
    Private Function QuoteStockText(ByVal mValue As Object) As String
        If mValue Is Nothing OrElse IsDBNull(mValue) Then Return ""
        Dim mText As String = CStr(mValue)
        ' For database type 2, MySQL reads a backslash in a string literal as an escape character
        ' by default, so each one is doubled: a\b is sent as a\\b.
        If myDatabasetype = 2 Then mText = Replace(mText, "\", "\\")
        ' A single quote is doubled so it stays inside the literal; for example, it's becomes
        ' it''s.
        Return Replace(mText, "'", "''")
    End Function
#End Region

End Class
