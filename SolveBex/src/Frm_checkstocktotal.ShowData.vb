' Builds a grid of stock items whose stored location quantity disagrees with the quantity computed
' from stock-card movements. ShowData opens a connection for the provider selected by
' myDatabasetype and loads the filtered item list and the location list. For each item and
' location pair it runs three lookups through the shared myCmd and mySqldr, closing each reader
' before the next query. Pairs that do not match become rows in a table that shares the item
' query's columns, and that table is bound to GridControl at the end. SqlText escapes every value
' placed inside a quoted SQL literal.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_checkstocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an empty string for Nothing or DBNull. Otherwise it doubles single quotes, so O'Neil
    ''' becomes O''Neil inside the literal. For MySQL (type 2) it doubles backslashes first, because
    ''' MySQL string literals treat the backslash as an escape character.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Dim myText As String = CStr(value)
        If myDatabasetype = 2 Then myText = Replace(myText, "\", "\\")
        Return Replace(myText, "'", "''")
    End Function

    ''' <summary>
    ''' Sets mChkLoop to False while loading. Finally always restores it to True, even when an
    ''' exception has been shown to the user.
    ''' </summary>
    Private Sub ShowData()
        mChkLoop = False
        ' Type 0 uses OLE DB, type 1 uses the SQL Server client and type 2 uses MySQL. The same
        ' mapping is repeated in the two adapter Select Case blocks below, so a new provider must
        ' be added in all three places.
        Select Case myDatabasetype 'Check Database Type
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mySql As String = ""
            ' Aliasing Minquan and Cuttype gives the result extra columns typed like those fields:
            ' Cost, Totalcard, Totalall, Totaldiff and Adjusttype. Computed values can then be
            ' stored in rows of this same table.
            mySql = "Select Stcode, Stdes, Stcount, Costtype, Locationmain As Locationcode, Minquan As Cost, Minquan As Totalcard, Minquan As Totalall, Minquan As Totaldiff, Cuttype As Adjusttype "
            mySql = mySql + " From Stcodemain Where Cuttype='Y' And SNtype='N' "
            ' When both bounds are filled, the query uses a Between range. When only one is
            ' filled, it matches that code exactly, so a begin of A001 with an empty end gives
            ' Stcode='A001'. When both are empty, no code filter is added.
            If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                mySql = mySql + " And Stcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
            ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                mySql = mySql + " And Stcode ='" & SqlText(TxtMultiend.Text) & "' "
            ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                mySql = mySql + " And Stcode ='" & SqlText(TxtMultibegin.Text) & "' "
            End If
            ' Any selection other than the first entry limits items to the group code returned by
            ' GetStgroupcode.
            If Me.ComboStgroupcode.SelectedIndex <> 0 Then
                mySql = mySql + " And Stgroupcode='" & SqlText(GetStgroupcode()) & "' "
            End If
            mySql = mySql + " Order by Stcode "
            Select Case myDatabasetype 'Check Database Type
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            ' myDs supplies the layout of the output table. myDs1 keeps the item rows that drive
            ' the loop and later also receives the location table.
            Dim myDs As New Data.DataSet
            myAdapter.Fill(myDs, "Stcodemain")
            Dim myDs1 As New Data.DataSet
            myAdapter.Fill(myDs1, "Stcodemain")
            ' Clear removes the rows but keeps the columns, so the grid starts empty and shows
            ' only the mismatch rows added in the loop.
            myDs.Clear()
            GridControl.DataSource = myDs.Tables("Stcodemain")
            mySql = "Select * From Locationcode  "
            ' Index 0 keeps every location in the comparison; any other index checks only the
            ' chosen location.
            If Me.ComboLocationmain.SelectedIndex <> 0 Then
                mySql = mySql + " Where  Locationcode ='" & SqlText(GetLocationcode()) & "' "
            End If
            Select Case myDatabasetype 'Check Database Type
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            myAdapter.Fill(myDs1, "Locationcode")
            Dim myRow As DataRow
            ProgressBar.Value = 0
            ' Maximum is the item count, and Value advances once per item, not once per location.
            ProgressBar.Maximum = myDs1.Tables("Stcodemain").Rows.Count
            Dim I, J As Integer
            Dim myCost As Decimal
            Dim myInstock, myOutstock, myTotal, myQuan, myQuan1 As Decimal
            For I = 0 To myDs1.Tables("Stcodemain").Rows.Count - 1
                myCost = 0
                ' The cost is computed once per item and copied into every mismatch row for that
                ' item, whatever the location.
                myCost = CalcCost(myDs1.Tables("Stcodemain").Rows(I).Item("Stcode"), 1, myDs1.Tables("Stcodemain").Rows(I).Item("Costtype"))
                For J = 0 To myDs1.Tables("Locationcode").Rows.Count - 1
                    '--------------Card-------------------------------------begin-----------
                    mySql = "Select Sum(Instock) As Instocks, Sum(Outstock) As Outstocks From Stcard Where Stcode='" & SqlText(myDs1.Tables("Stcodemain").Rows(I).Item("Stcode")) & "' "
                    mySql = mySql & " And Locationcode ='" & SqlText(myDs1.Tables("Locationcode").Rows(J).Item("Locationcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    myInstock = 0
                    myOutstock = 0
                    ' An aggregate query returns one row even when no card lines match, with NULL
                    ' sums. The IsDBNull checks then leave both totals at zero.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Instocks")) Then
                            myInstock = mySqldr.Item("Instocks")
                        End If
                        If Not IsDBNull(mySqldr.Item("Outstocks")) Then
                            myOutstock = mySqldr.Item("Outstocks")
                        End If
                    End If
                    ' Each reader must be closed before myCmd runs the next query on the same
                    ' connection.
                    mySqldr.Close()
                    '--------------Card-------------------------------------end-------------
                    myQuan1 = 0
                    ' Only the first Stcoderemain row for the pair is read, and its Stremain is
                    ' added to the card movement.
                    mySql = "Select  * From  Stcoderemain  Where Stcode ='" & SqlText(myDs1.Tables("Stcodemain").Rows(I).Item("Stcode")) & "' And Locationcode ='" & SqlText(myDs1.Tables("Locationcode").Rows(J).Item("Locationcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stremain")) Then
                            myQuan1 = mySqldr.Item("Stremain")
                        End If
                    End If
                    mySqldr.Close()
                    '----------------------------------------------------------
                    myTotal = 0
                    ' For example, Instocks 50, Outstocks 20 and Stremain 5 give a card total of
                    ' 35.
                    myTotal = (myInstock - myOutstock) + myQuan1
                    '---------------------------------------------------------------
                    '------End Remain------
                    '-----Begin stock Quan-----
                    myQuan = 0
                    ' Quan from Stocklocation is the stored quantity compared with the card total;
                    ' a missing row counts as zero.
                    mySql = "Select  * From  Stocklocation  Where Stcode ='" & SqlText(myDs1.Tables("Stcodemain").Rows(I).Item("Stcode")) & "' And Locationcode ='" & SqlText(myDs1.Tables("Locationcode").Rows(J).Item("Locationcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Quan")) Then
                            myQuan = mySqldr.Item("Quan")
                        End If
                    End If
                    mySqldr.Close()
                    '-----End stock Quan-----
                    If Math.Abs(myTotal - myQuan) > 0 Then
                        '---------------------------------------------------------
                        myRow = myDs.Tables("Stcodemain").NewRow
                        ' This is reached only when the totals differ. With a card total of 35 and
                        ' Quan of 30, Totaldiff is 5, while equal totals add no row. Because
                        ' Totaldiff stores the absolute value, it does not record which side is
                        ' larger.
                        myRow.Item("Stcode") = myDs1.Tables("Stcodemain").Rows(I).Item("Stcode")
                        myRow.Item("Stdes") = myDs1.Tables("Stcodemain").Rows(I).Item("Stdes")
                        myRow.Item("Stcount") = myDs1.Tables("Stcodemain").Rows(I).Item("Stcount")
                        myRow.Item("Locationcode") = myDs1.Tables("Locationcode").Rows(J).Item("Locationcode")
                        myRow.Item("Cost") = myCost
                        myRow.Item("Totalcard") = myTotal
                        myRow.Item("Totalall") = myQuan
                        myRow.Item("Totaldiff") = Math.Abs(myTotal - myQuan)
                        ' myLanguage chooses the Adjusttype label: Thai text for TH and English
                        ' otherwise.
                        If myLanguage = "TH" Then
                            myRow.Item("Adjusttype") = "1 = ใช้ จำนวนในสต๊อกการ์ด"
                        Else
                            myRow.Item("Adjusttype") = "1 = Place By Quan In Stock Card"
                        End If
                        myDs.Tables("Stcodemain").Rows.Add(myRow)
                    End If
                Next
                ProgressBar.Value = I
            Next
            ProgressBar.Value = ProgressBar.Maximum
            ' Binding again after the loop makes the grid show the rows added during the loop.
            GridControl.DataSource = myDs.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            ' Any failure while connecting or querying is shown with mErrorMsg in front, and the
            ' grid is not bound again.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            ' Closing again here releases the connection when an exception skipped the Close
            ' inside Try.
            myConn.Close()
        End Try
    End Sub

End Class
