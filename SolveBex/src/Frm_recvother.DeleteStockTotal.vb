Imports System
Imports System.Object
Imports Microsoft.VisualBasic.ControlChars
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DBITAX
Imports Stimulsoft.Base.Drawing
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.Dialogs
Imports System.Drawing.Printing
Imports System.Management

Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reverses the stock effect of one received document inside the caller's transaction. Each
    ''' detail line with Cuttype "Y" lowers its product's Stocktotal quantity and recomputes the
    ''' cost. It then lowers Stocklocation quantities by the line quantity, by serial counts per
    ''' location or by lot sums per location, depending on SNType. A row missing from either table
    ''' is inserted holding the negative result.
    ''' </summary>
    Private Sub DeleteStockTotal(ByVal mDocno As String, ByVal myTr As Object)
        Dim j As Integer, k As Integer, m As Integer, i As Integer, myDS As DataSet, mysql As String
        Dim mycost As Decimal, mysumcost As Decimal, mytotalquan As Decimal, mytotalcost As Decimal
        Dim mynewsumcost As Decimal
        Dim myAllowDeduct As Boolean, myLocationAllowDeduct As Boolean
        Dim myDSserial As DataSet, myDSlot As DataSet
        Dim myquanloc As Decimal

        ' A setting of "N" leaves both stock tables untouched, and a blank document number also
        ' returns without doing anything.
        If myCalcStockTotal = "N" Then Exit Sub
        If Trim(mDocno).Length = 0 Then Exit Sub
        ' Quotes are doubled because the number is embedded in string literals below, so a
        ' document number O'1 is written as O''1 in the SQL text.
        mDocno = mDocno.Replace("'", "''")

        mysql = ""
        ' Lines are handled in Item order. Stocktotal is re-read for every line inside the same
        ' transaction, so a product on several lines is reduced once per line, each time from the
        ' values the previous line wrote.
        mysql = "Select * From Recvotherdetail Where Docno='" & mDocno & "' Order By Item"
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                ' The select command is given myTr because the connection already has a
                ' transaction open. Fill runs on the caller's open connection and leaves it open
                ' for the commands that follow.
                myAdapter.SelectCommand = New OleDb.OleDbCommand(mysql, myConn, myTr)
            Case 1
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(mysql, myConn, myTr)
            Case 2
                myAdapter = New MySqlDataAdapter
                myAdapter.SelectCommand = New MySqlCommand(mysql, myConn, myTr)
        End Select
        myDS = New DataSet
        myAdapter.Fill(myDS, "Recvotherdetail")
        ' With no detail lines there is nothing to reverse, and the method returns before the Try
        ' block, so no reader is opened.
        If myDS.Tables("Recvotherdetail").Rows.Count = 0 Then Exit Sub

        ' The quantities read from the database are reset again for every line below. The cost,
        ' quantity and sum results are set only inside the Costtype branches.
        mycost = 0
        mynewsumcost = 0
        mytotalcost = 0
        myquanloc = 0
        mytotalquan = 0
        mysumcost = 0
        Try
            For j = 0 To myDS.Tables("Recvotherdetail").Rows.Count - 1
                ' Lines whose Cuttype is not "Y" are skipped and leave both stock tables
                ' unchanged.
                If myDS.Tables("Recvotherdetail").Rows(j).Item("Cuttype") = "Y" Then
                    myAllowDeduct = False
                    myLocationAllowDeduct = False
                    ' The location row for this product and the line's Locationcode is read first.
                    ' Its Quan is used only when SNType is "N"; the serial and lot branches read
                    ' their own location rows.
                    mysql = "Select * From Stocklocation Where Stcode = '" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "' And "
                    mysql = mysql & "Locationcode = '" & myDS.Tables("Recvotherdetail").Rows(j).Item("Locationcode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mysql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    ' Only the first matching row is read. HasRows together with a non-null Stcode
                    ' marks the row as existing, which later chooses Update over Insert; otherwise
                    ' myquanloc stays 0.
                    mySqldr.Read()
                    myquanloc = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            myquanloc = mySqldr.Item("Quan")
                            myLocationAllowDeduct = True
                        End If
                    End If
                    ' Closing the reader here lets the same command object run the Stocktotal
                    ' query next.
                    mySqldr.Close()

                    mysql = "Select * From Stocktotal Where Stcode = '" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mysql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    mytotalquan = 0
                    mysumcost = 0
                    ' Follows the same pattern as the location read. A missing Stocktotal row
                    ' leaves the quantity and sum at 0 and leads to an Insert further down.
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            mytotalquan = mySqldr.Item("Totalquan")
                            mysumcost = mySqldr.Item("Sumcost")
                            myAllowDeduct = True
                        End If
                    End If
                    mySqldr.Close()

                    ' For Costtype "1", the line's own Cost becomes the unit cost and the sum is
                    ' rebuilt from it. With Totalquan 50, Stquan 5 and Cost 10, the result is
                    ' Totalquan 45 and Sumcost 450. mytotalcost holds a quantity here, not a cost.
                    If myDS.Tables("Recvotherdetail").Rows(j).Item("Costtype") = "1" Then
                        mycost = myDS.Tables("Recvotherdetail").Rows(j).Item("Cost")
                        mytotalcost = mytotalquan - myDS.Tables("Recvotherdetail").Rows(j).Item("Stquan")
                        mynewsumcost = mycost * mytotalcost
                    End If

                    ' For Costtype "2", the line's Sumcost is taken out of the stored sum and the
                    ' average cost is recomputed. With Sumcost 1000, Totalquan 50, line Sumcost
                    ' 100 and Stquan 5, the result is 900 / 45 = 20.
                    If myDS.Tables("Recvotherdetail").Rows(j).Item("Costtype") = "2" Then
                        mynewsumcost = mysumcost - myDS.Tables("Recvotherdetail").Rows(j).Item("Sumcost")
                        mytotalcost = mytotalquan - myDS.Tables("Recvotherdetail").Rows(j).Item("Stquan")
                        ' A remaining quantity of exactly zero gives a cost of 0 instead of
                        ' dividing by zero. A negative quantity still divides, so 90 / -3 gives
                        ' -30.
                        If mytotalcost = 0 Then
                            mycost = 0
                        Else
                            mycost = mynewsumcost / mytotalcost
                        End If
                    End If

                    ' Costtype "3" sets both cost and sum to 0 while still lowering the quantity
                    ' by Stquan.
                    If myDS.Tables("Recvotherdetail").Rows(j).Item("Costtype") = "3" Then
                        mynewsumcost = 0
                        mytotalcost = mytotalquan - myDS.Tables("Recvotherdetail").Rows(j).Item("Stquan")
                        mycost = 0
                    End If

                    ' Costtype "4" works like "2" but subtracts the line's Amount instead of its
                    ' Sumcost.
                    If myDS.Tables("Recvotherdetail").Rows(j).Item("Costtype") = "4" Then
                        mynewsumcost = mysumcost - myDS.Tables("Recvotherdetail").Rows(j).Item("Amount")
                        mytotalcost = mytotalquan - myDS.Tables("Recvotherdetail").Rows(j).Item("Stquan")
                        If mytotalcost = 0 Then
                            mycost = 0
                        Else
                            mycost = mynewsumcost / mytotalcost
                        End If
                    End If

                    ' An existing Stocktotal row is updated in place; otherwise a row is inserted
                    ' with the computed values. With no row, Stquan 5 and Costtype "3", the
                    ' inserted row has Totalquan -5, Cost 0 and Sumcost 0.
                    If myAllowDeduct = True Then
                        mysql = "Update Stocktotal Set "
                        ' InvariantCulture keeps "." as the decimal separator in the SQL text
                        ' whatever the machine's regional settings. Only Cost is rounded to two
                        ' places, so 20.456 is written as 20.46, while the quantity and sum are
                        ' written unrounded.
                        mysql = mysql & "Totalquan = " & mytotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        mysql = mysql & "Cost = " & Math.Round(mycost, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        mysql = mysql & "Sumcost = " & mynewsumcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                        mysql = mysql & "Where Stcode = '" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mysql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    Else
                        mysql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                        mysql = mysql & " Values ('" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "',"
                        mysql = mysql & "" & mytotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        mysql = mysql & "" & Math.Round(mycost, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        mysql = mysql & "" & mynewsumcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mysql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If

                    ' For SNType "N", the whole Stquan comes off the line's Locationcode. Quan 12
                    ' with Stquan 5 leaves 7, and a missing location row is inserted with -5.
                    If myDS.Tables("Recvotherdetail").Rows(j).Item("SNType") = "N" Then
                        If myLocationAllowDeduct = True Then
                            mysql = "Update Stocklocation Set Quan = " & CDec(myquanloc - myDS.Tables("Recvotherdetail").Rows(j).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mysql = mysql & "Where Stcode = '" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "' And "
                            mysql = mysql & "Locationcode = '" & myDS.Tables("Recvotherdetail").Rows(j).Item("Locationcode") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mysql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            mysql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                            mysql = mysql & " Values ('" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "',"
                            mysql = mysql & "'" & myDS.Tables("Recvotherdetail").Rows(j).Item("Locationcode") & "',"
                            mysql = mysql & "" & CDec(myquanloc - myDS.Tables("Recvotherdetail").Rows(j).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mysql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If

                    ElseIf myDS.Tables("Recvotherdetail").Rows(j).Item("SNType") = "Y" Then
                        ' For SNType "Y", the serial rows of this document and Item are counted
                        ' per SNLocation, and each location loses its own count. Three serials in
                        ' A and two in B lower A by 3 and B by 2. The line's Locationcode plays no
                        ' part here.
                        mysql = "Select  SNLocation,Count(*) As QTY  From RecvSN " &
                                "Where Docno='" & mDocno & "' " &
                                "And Item = " & myDS.Tables("Recvotherdetail").Rows(j).Item("Item") & " " &
                                "Group By  SNLocation"
                        Select Case myDatabasetype
                            Case 0
                                myAdapter = New OleDb.OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDb.OleDbCommand(mysql, myConn, myTr)
                            Case 1
                                myAdapter = New SqlClient.SqlDataAdapter
                                myAdapter.SelectCommand = New SqlClient.SqlCommand(mysql, myConn, myTr)
                            Case 2
                                myAdapter = New MySqlDataAdapter
                                myAdapter.SelectCommand = New MySqlCommand(mysql, myConn, myTr)
                        End Select
                        myDSserial = New DataSet
                        myAdapter.Fill(myDSserial, "RecvSN")
                        ' Each location group repeats the read, then update or insert, pattern of
                        ' the "N" branch, with QTY in place of Stquan. The flag is reset per group
                        ' so one location's result cannot carry into the next.
                        For k = 0 To myDSserial.Tables("RecvSN").Rows.Count - 1
                            myLocationAllowDeduct = False
                            mysql = "Select * From Stocklocation Where Stcode = '" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "' And "
                            mysql = mysql & "Locationcode = '" & myDSserial.Tables("RecvSN").Rows(k).Item("SNLocation") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mysql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            myquanloc = 0
                            If mySqldr.HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                    myquanloc = mySqldr.Item("Quan")
                                    myLocationAllowDeduct = True
                                End If
                            End If
                            mySqldr.Close()
                            If myLocationAllowDeduct = True Then
                                mysql = "Update Stocklocation Set Quan = " & CDec(myquanloc - myDSserial.Tables("RecvSN").Rows(k).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                mysql = mysql & "Where Stcode = '" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "' And "
                                mysql = mysql & "Locationcode = '" & myDSserial.Tables("RecvSN").Rows(k).Item("SNLocation") & "' "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mysql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Else
                                mysql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mysql = mysql & " Values ('" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "',"
                                mysql = mysql & "'" & myDSserial.Tables("RecvSN").Rows(k).Item("SNLocation") & "',"
                                mysql = mysql & "" & CDec(myquanloc - myDSserial.Tables("RecvSN").Rows(k).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mysql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                        Next

                    ElseIf myDS.Tables("Recvotherdetail").Rows(j).Item("SNType") = "F" Then
                        ' For SNType "F", the lot rows for this document, product and Item are
                        ' summed per Lotlocation, and each sum comes off that location. Lots of 4
                        ' and 6 in location A lower A by 10.
                        mysql = "Select  Lotlocation,Sum(Lotquan) As QTY  From Recvotherlotno " &
                                "Where Docno='" & mDocno & "' "
                        mysql = mysql & "And Stcode = '" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "' "
                        mysql = mysql & "And Item = " & myDS.Tables("Recvotherdetail").Rows(j).Item("Item") & " "
                        mysql = mysql & "Group By  Lotlocation Order by Lotlocation"
                        Select Case myDatabasetype
                            Case 0
                                myAdapter = New OleDb.OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDb.OleDbCommand(mysql, myConn, myTr)
                            Case 1
                                myAdapter = New SqlClient.SqlDataAdapter
                                myAdapter.SelectCommand = New SqlClient.SqlCommand(mysql, myConn, myTr)
                            Case 2
                                myAdapter = New MySqlDataAdapter
                                myAdapter.SelectCommand = New MySqlCommand(mysql, myConn, myTr)
                        End Select
                        myDSlot = New DataSet
                        myAdapter.Fill(myDSlot, "Recvotherlotno")
                        ' Each lot location is handled with the same read, then update or insert,
                        ' step, using the summed QTY.
                        For k = 0 To myDSlot.Tables("Recvotherlotno").Rows.Count - 1
                            myLocationAllowDeduct = False
                            mysql = "Select * From Stocklocation Where Stcode = '" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "' And "
                            mysql = mysql & "Locationcode = '" & myDSlot.Tables("Recvotherlotno").Rows(k).Item("Lotlocation") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mysql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            myquanloc = 0
                            If mySqldr.HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                    myquanloc = mySqldr.Item("Quan")
                                    myLocationAllowDeduct = True
                                End If
                            End If
                            mySqldr.Close()
                            If myLocationAllowDeduct = True Then
                                mysql = "Update Stocklocation Set Quan = " & CDec(myquanloc - myDSlot.Tables("Recvotherlotno").Rows(k).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                mysql = mysql & "Where Stcode = '" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "' And "
                                mysql = mysql & "Locationcode = '" & myDSlot.Tables("Recvotherlotno").Rows(k).Item("Lotlocation") & "' "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mysql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Else
                                mysql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mysql = mysql & " Values ('" & myDS.Tables("Recvotherdetail").Rows(j).Item("Stcode") & "',"
                                mysql = mysql & "'" & myDSlot.Tables("Recvotherlotno").Rows(k).Item("Lotlocation") & "',"
                                mysql = mysql & "" & CDec(myquanloc - myDSlot.Tables("Recvotherlotno").Rows(k).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mysql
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
            ' Throw with no operand rethrows the same exception with its original stack trace, so
            ' the caller's message shows the real failure.
            Throw
        End Try
    End Sub

End Class
