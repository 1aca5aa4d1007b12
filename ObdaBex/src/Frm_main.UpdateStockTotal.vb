Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Posts one stock movement for a stock code into the running totals held in the Stocktotal
    ''' table and the per-location quantities held in Stocklocation, all on the caller's transaction
    ''' myTr. The current location row and the current total row are read first, through the shared
    ''' myCmd and mySqldr fields. The new total quantity, sum cost and unit cost are then worked out
    ''' from mCosttype, with "CUT" in mChk subtracting and any other value adding. One of three
    ''' branches chosen by mSNtype writes Stocktotal and adjusts location quantities: "N" uses the
    ''' passed location, "Y" uses serial-number rows in SaleSN, and "F" uses lot rows in Salelotno,
    ''' both keyed by the document number in LabelDocno and by mItem. Any exception is reported in a
    ''' message box and rolled back on myTr instead of being passed to the caller.
    ''' </summary>
    Private Sub UpdateStockTotal(ByVal mStcode As String, ByVal mItem As Integer, ByVal mSNtype As String, ByVal mLocationcode As String, ByVal mCosttype As String, ByVal mStquan As Decimal, ByVal mCost As Decimal, ByVal mTotalcost As Decimal, ByVal mChk As String, ByVal myTr As Object)


        ' When the stock total switch is "N", the method returns before any read or write, so
        ' neither table changes.
        If myCalcStockTotal = "N" Then Exit Sub
        ' A blank or all-space stock code returns at once, so no Stocktotal row can be created
        ' with an empty key.
        If Trim(mStcode).Length = 0 Then Exit Sub
        ' Single quotes are doubled because both codes are spliced into SQL string literals below;
        ' the location code from the SaleSN and Salelotno rows later on is spliced in without this
        ' step.
        mStcode = mStcode.Replace("'", "''")
        mLocationcode = mLocationcode.Replace("'", "''")
        Dim StrSql As String = ""
        ' The underscore-prefixed values collect what was read from the tables and what is
        ' computed from them; all start at zero, so a missing row counts as zero quantity and zero
        ' cost.
        Dim _mTotalcost, _mSlTotalcost As Decimal
        Dim _mSlQuan, _mStQuan, _mTotalquan, _mQuan, _Totalcost, _Totalquan As Decimal
        _mTotalcost = 0
        _mSlTotalcost = 0
        _mSlQuan = 0
        _mStQuan = 0
        _mTotalquan = 0
        _mQuan = 0
        _Totalcost = 0
        _Totalquan = 0
        Try
            Dim _Have As Boolean = False
            Dim _Ok As Boolean = False
            ' Reads the row for this stock code at the passed location, used later only by the "N"
            ' branch; the "Y" and "F" branches read their own location rows again.
            StrSql = "Select * From Stocklocation Where Stcode = '" & mStcode & "' And "
            StrSql = StrSql & "Locationcode = '" & mLocationcode & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                .Transaction = myTr
                ' mySqldr and myCmd are form-level fields shared by every query in this method, so
                ' each reader has to be closed before the next command runs on the same
                ' connection.
                mySqldr = .ExecuteReader()
            End With
            ' The return value of Read is not checked; HasRows then decides whether the current
            ' row may be read, so Item is never touched on an empty result.
            mySqldr.Read()

            _mSlQuan = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                    ' _Ok records that the location row exists, which later chooses an UPDATE of
                    ' that row over an INSERT of a new one.
                    _mSlQuan = mySqldr.Item("Quan")
                    _Ok = True
                End If
            End If
            mySqldr.Close()

            ' Stock code is the only key for Stocktotal, so there is at most one running total per
            ' item across all locations.
            StrSql = "Select * From Stocktotal Where Stcode = '" & mStcode & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()
            _Totalcost = 0
            _Totalquan = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                    ' Totalquan and Sumcost are the quantity on hand and the accumulated cost
                    ' before this movement; _Have chooses UPDATE rather than INSERT later.
                    _Totalquan = mySqldr.Item("Totalquan")
                    _Totalcost = mySqldr.Item("Sumcost")
                    _Have = True

                End If

            End If
            mySqldr.Close()


            ' Each of cost types 1 to 4 sets _mQuan to the new quantity on hand. For any other
            ' value none of these blocks runs, so _mQuan and _mTotalcost keep the zero set above.
            ' Example for type 1: Totalquan 10, mStquan 3, mChk "CUT", mCost 12 gives _mQuan 7 and
            ' _mTotalcost 84.
            If mCosttype = "1" Then  ' Average Cost
                If mChk = "CUT" Then
                    _mQuan = _Totalquan - mStquan
                Else
                    _mQuan = _Totalquan + mStquan
                End If
                _mTotalcost = mCost * _mQuan
            End If

            ' Same arithmetic as type 1: the sum cost is the passed unit cost times the whole new
            ' quantity, so earlier cost history is replaced, not blended.
            If mCosttype = "2" Then  ' Lastprice Cost
                If mChk = "CUT" Then
                    _mQuan = _Totalquan - mStquan
                Else
                    _mQuan = _Totalquan + mStquan
                End If
                _mTotalcost = mCost * _mQuan
            End If

            ' Type 3 forces both unit cost and sum cost to zero, so Stocktotal keeps only the
            ' quantity for this item.
            If mCosttype = "3" Then  ' Standard Cost
                _mTotalcost = 0
                mCost = 0
                If mChk = "CUT" Then
                    _mQuan = _Totalquan - mStquan
                Else
                    _mQuan = _Totalquan + mStquan
                End If
            End If

            ' Type 4 keeps a running cost pool. The passed total cost is added to or taken from
            ' Sumcost, and the unit cost is the pool divided by the new quantity. Example: Sumcost
            ' 1000, Totalquan 10, mTotalcost 500, mStquan 5, not "CUT" gives 1500 / 15 = 100. With
            ' "CUT" it gives 500 / 5 = 100.
            If mCosttype = "4" Then  ' MOVING - AVERAGE COST
                If mChk = "CUT" Then
                    _mTotalcost = _Totalcost - mTotalcost
                Else
                    _mTotalcost = _Totalcost + mTotalcost
                End If
                If mChk = "CUT" Then
                    _mQuan = _Totalquan - mStquan
                Else
                    _mQuan = _Totalquan + mStquan
                End If
                ' A zero result quantity would make the division fail, so the unit cost is set to
                ' 0 instead; the pool in _mTotalcost is still written as computed.
                If _mQuan = 0 Then
                    mCost = 0
                Else
                    mCost = _mTotalcost / _mQuan
                End If

            End If

            '-- Check mSNtype
            If mSNtype = "N" Then

                ' The numbers are formatted with the invariant culture so the decimal separator in
                ' the SQL is always a period, whatever the regional settings of the machine.
                If _Have = True Then
                    StrSql = "Update Stocktotal Set "
                    StrSql = StrSql & "Totalquan = " & _mQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    StrSql = StrSql & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    StrSql = StrSql & "Sumcost = " & _mTotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    StrSql = StrSql & "Where Stcode = '" & mStcode & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Else
                    StrSql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                    StrSql = StrSql & " Values ('" & mStcode & "',"
                    StrSql = StrSql & "" & _mQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    StrSql = StrSql & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    StrSql = StrSql & "" & _mTotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If


                ''''''For Stock Location
                If _Ok = True Then
                    StrSql = "Update Stocklocation "
                    If mChk = "CUT" Then
                        ' Quan is the value read before this update plus or minus the movement.
                        ' Example: 20 on hand, "CUT" of 4 writes 16.
                        StrSql = StrSql & "Set Quan = " & (_mSlQuan - mStquan) & " "
                    Else
                        StrSql = StrSql & "Set Quan = " & (_mSlQuan + mStquan) & " "
                    End If

                    StrSql = StrSql & "Where Stcode = '" & mStcode & "' And "
                    StrSql = StrSql & "Locationcode = '" & mLocationcode & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Else

                    ' When no row exists for this location, one is created from a starting
                    ' quantity of zero, so a "CUT" of 4 at a new location stores -4.
                    StrSql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                    StrSql = StrSql & " Values ('" & mStcode & "',"
                    StrSql = StrSql & "'" & mLocationcode & "',"
                    If mChk = "CUT" Then
                        StrSql = StrSql & "" & _mSlQuan - mStquan & ")"
                    Else
                        StrSql = StrSql & "" & _mSlQuan + mStquan & ")"
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                '''------------------------------------------
                '''End For Stock Location
                '''------------------------------------------

            End If

            ' The new quantity is computed again here from Totalquan and mStquan, whatever the
            ' cost type, replacing the value set in the cost-type blocks.
            If mSNtype = "Y" Then
                If mChk = "CUT" Then
                    _mQuan = _Totalquan - mStquan
                Else
                    _mQuan = _Totalquan + mStquan
                End If

                If _Have = True Then
                    StrSql = "Update Stocktotal Set "
                    StrSql = StrSql & "Totalquan = " & _mQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    StrSql = StrSql & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    ' In this branch Sumcost is recomputed as the new quantity times the unit cost
                    ' instead of using _mTotalcost. Example: quantity 7, cost 12 stores 84. For
                    ' type 4, mCost is already the pool divided by the quantity, so this product
                    ' comes back to the pool value apart from decimal rounding.
                    StrSql = StrSql & "Sumcost = " & (_mQuan * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    StrSql = StrSql & "Where Stcode = '" & mStcode & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Else
                    StrSql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                    StrSql = StrSql & " Values ('" & mStcode & "',"
                    StrSql = StrSql & "" & _mQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    StrSql = StrSql & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    StrSql = StrSql & "" & (_mQuan * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                '''''---------- Start Serial No. -------------------------
                StrSql = "Select  SNLocation,Count(*) As QTY  From SaleSN Where Docno='" & LabelDocno.Text.Replace("'", "''") & "' And " _
                & "Item = " & mItem & " Group By  SNLocation"
                ' The query counts the serial-number rows of this document line per SNLocation.
                ' The adapter and command types follow myDatabasetype: 0 for OleDb, 1 for
                ' SqlClient, 2 for the MySQL client. Each is given the same connection and
                ' transaction so the read sees uncommitted work done earlier in myTr.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(StrSql, myConn, myTr)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(StrSql, myConn, myTr)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(StrSql, myConn, myTr)
                End Select

                Dim myDataSet5 As New DataSet
                myAdapter.Fill(myDataSet5, "SaleSN")
                ' Each location group is handled in turn: the location is moved by the number of
                ' serial rows found there, not by mStquan. With no SaleSN rows for this document
                ' line, no location quantity changes.
                For J As Integer = 0 To myDataSet5.Tables("SaleSN").Rows.Count - 1
                    StrSql = "Select * From Stocklocation Where Stcode = '" & mStcode & "' And "
                    StrSql = StrSql & "Locationcode = '" & myDataSet5.Tables("SaleSN").Rows(J)("SNLocation") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()

                    ' _mSlQuan and _Ok are reset on every pass, so a location with no row does not
                    ' inherit the quantity or the found flag of the previous location.
                    _mSlQuan = 0
                    _Ok = False
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            _mSlQuan = mySqldr.Item("Quan")
                            _Ok = True
                        End If
                    End If
                    mySqldr.Close()

                    If _Ok = True Then
                        StrSql = "Update Stocklocation "
                        If mChk = "CUT" Then
                            ' QTY is the count from the grouped query. Example: 3 serial rows at a
                            ' location holding 10, with "CUT", writes 7.
                            StrSql = StrSql & "Set Quan = " & _mSlQuan - myDataSet5.Tables("SaleSN").Rows(J)("QTY") & " "
                        Else
                            StrSql = StrSql & "Set Quan = " & _mSlQuan + myDataSet5.Tables("SaleSN").Rows(J)("QTY") & " "
                        End If

                        StrSql = StrSql & "Where Stcode = '" & mStcode & "' And "
                        StrSql = StrSql & "Locationcode = '" & myDataSet5.Tables("SaleSN").Rows(J)("SNLocation") & "' "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    Else

                        ' A missing location row is inserted as zero plus or minus the serial
                        ' count, as in the "N" branch.
                        StrSql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                        StrSql = StrSql & " Values ('" & mStcode & "',"
                        StrSql = StrSql & "'" & myDataSet5.Tables("SaleSN").Rows(J)("SNLocation") & "',"
                        If mChk = "CUT" Then
                            StrSql = StrSql & "" & _mSlQuan - myDataSet5.Tables("SaleSN").Rows(J)("QTY") & ")"
                        Else
                            StrSql = StrSql & "" & _mSlQuan + myDataSet5.Tables("SaleSN").Rows(J)("QTY") & ")"
                        End If

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If

                Next

            End If

            ' The quantity is recomputed as in the "Y" branch, but Sumcost below takes _mTotalcost
            ' from the cost-type block. For cost type 3 that is zero.
            If mSNtype = "F" Then
                If mChk = "CUT" Then
                    _mQuan = _Totalquan - mStquan
                Else
                    _mQuan = _Totalquan + mStquan
                End If

                If _Have = True Then
                    StrSql = "Update Stocktotal Set "
                    StrSql = StrSql & "Totalquan = " & _mQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    StrSql = StrSql & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    StrSql = StrSql & "Sumcost = " & _mTotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    StrSql = StrSql & "Where Stcode = '" & mStcode & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Else
                    StrSql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                    StrSql = StrSql & " Values ('" & mStcode & "',"
                    StrSql = StrSql & "" & _mQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    StrSql = StrSql & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    StrSql = StrSql & "" & _mTotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If

                ' Reads every lot row of this document line; unlike SaleSN these rows are not
                ' grouped, so each row, including repeats of one location, updates that location
                ' in its own pass.
                StrSql = "Select  * From Salelotno  Where Docno='" & LabelDocno.Text.Replace("'", "''") & "' And Item = " & mItem & " "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(StrSql, myConn, myTr)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(StrSql, myConn, myTr)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(StrSql, myConn, myTr)
                End Select


                Dim myDataSet5 As New DataSet
                myAdapter.Fill(myDataSet5, "Salelotno")
                ' Each row moves its Lotlocation by its own Lotquan. Two rows for one location are
                ' applied one after the other, because the location row is read again before each
                ' update.
                For J As Integer = 0 To myDataSet5.Tables("Salelotno").Rows.Count - 1
                    StrSql = "Select * From Stocklocation Where Stcode = '" & mStcode & "' And "
                    StrSql = StrSql & "Locationcode = '" & myDataSet5.Tables("Salelotno").Rows(J)("Lotlocation") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()

                    ' Reset for each lot row so the found flag and quantity always belong to the
                    ' location just read.
                    _mSlQuan = 0
                    _Ok = False
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            _mSlQuan = mySqldr.Item("Quan")
                            _Ok = True
                        End If
                    End If
                    mySqldr.Close()


                    If _Ok = True Then
                        StrSql = "Update Stocklocation "
                        If mChk = "CUT" Then
                            ' Example: location holds 50, lot row has Lotquan 8, not "CUT", writes
                            ' 58.
                            StrSql = StrSql & "Set Quan = " & _mSlQuan - myDataSet5.Tables("Salelotno").Rows(J)("Lotquan") & " "
                        Else
                            StrSql = StrSql & "Set Quan = " & _mSlQuan + myDataSet5.Tables("Salelotno").Rows(J)("Lotquan") & " "
                        End If

                        StrSql = StrSql & "Where Stcode = '" & mStcode & "' And "
                        StrSql = StrSql & "Locationcode = '" & myDataSet5.Tables("Salelotno").Rows(J)("Lotlocation") & "' "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    Else

                        ' A lot location with no row is created from zero, so a "CUT" there leaves
                        ' a negative quantity.
                        StrSql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                        StrSql = StrSql & " Values ('" & mStcode & "',"
                        StrSql = StrSql & "'" & myDataSet5.Tables("Salelotno").Rows(J)("Lotlocation") & "',"
                        If mChk = "CUT" Then
                            StrSql = StrSql & "" & _mSlQuan - myDataSet5.Tables("Salelotno").Rows(J)("Lotquan") & ")"
                        Else
                            StrSql = StrSql & "" & _mSlQuan + myDataSet5.Tables("Salelotno").Rows(J)("Lotquan") & ")"
                        End If

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If


                Next

            End If


            ' Reached only when every statement above succeeded; an exception jumps past it and
            ' leaves myFormParameterStrB unchanged.
            myFormParameterStrB = ""

        Catch ex As Exception
            ' The exception is not rethrown, so the caller gets no signal of failure apart from
            ' this message and the rollback.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' The reader is closed first, since an open reader on the connection can stop the
                ' rollback from running. Errors from closing are ignored.
                If mySqldr IsNot Nothing Then mySqldr.Close()
            Catch
            End Try
            Try
                ' myTr is declared as Object, so Rollback is resolved at run time. Any error from
                ' it is swallowed and the method returns normally after the message.
                myTr.Rollback()
            Catch
            End Try
        End Try

    End Sub

End Class
