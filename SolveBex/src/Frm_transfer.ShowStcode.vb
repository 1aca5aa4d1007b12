' Checks whether a requested quantity of a stock code can be moved out of a source location, and
' if it can, appends transfer rows to the form's grid. ShowStcode opens a connection for the
' provider picked by myDatabasetype. It sums card movements and carried-forward remains for the
' code or barcode at that location, then adds what the grid already holds for the same code and
' location before comparing with the request. Item details then come from View_stcode. The serial
' type decides whether it adds one row, one row per listed serial, or one row for a single serial
' carried in the location string. mChkLoop tells the caller whether the call ran to its end
' without a refusal or an error.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mQuan is in the unit chosen by mStitem and is scaled by Stcut into stock quantity. mLocation
    ''' is read two ways: its first space-separated token is the location code, and for serial type
    ''' "F" it is split on "=" into location, serial and card item. For example, "L01 = S99 = 7"
    ''' gives "L01", "S99" and 7 after trimming.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String, ByVal mLocation As String, ByVal mTranslocation As String, ByVal mQuan As Decimal, ByVal mStitem As Integer)
        Dim mStsel1 As String = ""
        ' Cleared first so that every early exit and the error path leave it False; only the last
        ' step of the Try sets it True.
        mChkLoop = False
        ' 0 selects OleDb, 1 SqlClient and 2 MySQL; other values create no new connection or
        ' command.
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

        Try
            ' A connection string can only be changed while the connection is closed.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            Dim mPrmSeek1 As String = "@Seek1"
            Dim mPrmSeek2 As String = "@Seek2"
            Dim mPrmLocation As String = "@Location"
            ' OleDb binds parameters by position through "?" placeholders, so the names do not
            ' matter there. The AddWithValue calls below must stay in the order the placeholders
            ' appear in the SQL: Seek1, Seek2, Location.
            If myDatabasetype = 0 Then
                mPrmSeek1 = "?"
                mPrmSeek2 = "?"
                mPrmLocation = "?"
            End If

            mStsel1 = "Select   Stcodemain.Stcode,Stcodemain.SNtype,Stcodemain.Stdes,Stcodemain.Stminus,Sum(Stcard.Outstock * 0) As Quan,Stcodecount.Stcut,"
            ' The carried-forward remain is the source location's own, one row per card row, so Max
            ' reads it once and the card sums are not repeated per remain row.
            mStsel1 = mStsel1 & " Sum(Stcard.Instock) As Instocks, Sum(Stcard.Outstock) As Outstocks,Max(Stcoderemain.Stremain) As Stremains "
            mStsel1 = mStsel1 & " From (((Stcodemain LEFT OUTER JOIN "
            mStsel1 = mStsel1 & " Stcard ON Stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN "
            ' Remains are summed per code and location inside the subquery, so each card row joins
            ' to at most one remain row.
            mStsel1 = mStsel1 & " (Select Stcode,Locationcode,Sum(Stremain) As Stremain From Stcoderemain Group By Stcode,Locationcode) As Stcoderemain ON Stcard.Stcode = Stcoderemain.Stcode And Stcard.Locationcode = Stcoderemain.Locationcode)  LEFT OUTER JOIN "
            mStsel1 = mStsel1 & " Stcodecount ON Stcodemain.Stcode = Stcodecount.Stcode)"
            ' The same text is matched against both Stcode and Barcodeitem, so SeekCode may be
            ' either one.
            mStsel1 = mStsel1 & " Where (Stcard.Stcode=" & mPrmSeek1 & " Or Stcodecount.Barcodeitem=" & mPrmSeek2 & ") "
            mStsel1 = mStsel1 & " And Stcard.Locationcode=" & mPrmLocation & " "
            ' mStitem is an Integer, so it is written into the SQL text as a number rather than
            ' bound as a parameter.
            mStsel1 = mStsel1 & " And Stcodecount.Stitem= " & mStitem & " "

            mStsel1 = mStsel1 & " Group by Stcodemain.Stcode,Stcodemain.SNtype,Stcodemain.Stdes,Stcodemain.Stminus,Stcodecount.Stcut "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mStsel1, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mStsel1, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStsel1, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue(mPrmSeek1, "" & SeekCode)
            myAdapter.SelectCommand.Parameters.AddWithValue(mPrmSeek2, "" & SeekCode)
            ' Only the text before the first space of mLocation is sent as the location code.
            myAdapter.SelectCommand.Parameters.AddWithValue(mPrmLocation, mLocation.Split(" ")(0))
            Dim myStdataset As DataSet = New DataSet
            myAdapter.Fill(myStdataset, "Locationcode")
            Dim mNSerial As String
            Dim Mstockbegin As Decimal
            Dim Mremain As Decimal
            Dim Mstocksum As Decimal
            Dim Mstremain As Decimal
            Dim Mstcut As Decimal
            Dim mStminus As String
            Dim mAcode As String
            Dim mCodeTemp As String
            Dim mSNtype As String
            Dim mStock As Decimal
            Dim mStockQuan As Decimal
            Dim mLocationSrc As String
            Dim mStcode As String
            Dim mRowStitem As Integer
            Dim mItem As Integer

            mNSerial = "N"
            mStminus = "N"
            Mstockbegin = 0
            Mremain = 0
            Mstocksum = 0
            Mstremain = 0
            Mstcut = 1

            ' With no result row, the defaults stay in place: "N" serial type, "N" Stminus, zero
            ' stock and one base unit per unit, so the check below refuses a quantity as it does
            ' for a row with no stock.
            If myStdataset.Tables("Locationcode").Rows.Count > 0 Then
                ' Stcut, Stminus and SNtype are read without a DBNull check, so a null in any of
                ' them throws into the Catch.
                Mstcut = myStdataset.Tables("Locationcode").Rows(0)("Stcut")
                mStminus = myStdataset.Tables("Locationcode").Rows(0)("Stminus")
                mNSerial = myStdataset.Tables("Locationcode").Rows(0)("SNtype")

                If Not IsDBNull(myStdataset.Tables("Locationcode").Rows(0)("Instocks")) Then
                    Mstockbegin = myStdataset.Tables("Locationcode").Rows(0)("Instocks")
                End If

                If Not IsDBNull(myStdataset.Tables("Locationcode").Rows(0)("Outstocks")) Then
                    Mremain = myStdataset.Tables("Locationcode").Rows(0)("Outstocks")
                End If
                If Not IsDBNull(myStdataset.Tables("Locationcode").Rows(0)("Stremains")) Then
                    Mstremain = myStdataset.Tables("Locationcode").Rows(0)("Stremains")
                End If
                ' Stock on hand at the location. For example, Instocks 100, Outstocks 40 and
                ' Stremains 10 give 70.
                Mstocksum = Mstockbegin - Mremain + Mstremain
            End If

            mStock = 0
            mItem = 0
            ' Adds up Stquan of grid rows that already hold this code from the same location code,
            ' so unsaved rows count against the stock. Stcode is compared with SeekCode exactly as
            ' given. mItem ends as the last row index, or 0 for an empty grid.
            For i = 0 To GridView.RowCount - 1
                mStcode = GridView.GetRowCellValue(i, GridView.Columns("Stcode"))
                mRowStitem = GridView.GetRowCellValue(i, GridView.Columns("Stitem"))
                mLocationSrc = GridView.GetRowCellValue(i, GridView.Columns("Locationsrc"))
                If mStcode = SeekCode And ("" & mLocationSrc).Split(" ")(0) = mLocation.Split(" ")(0) Then
                    mStock = mStock + GridView.GetRowCellValue(i, GridView.Columns("Stquan"))
                End If
                mItem = i
            Next

            ' Skipped when the stock query gave serial type "F", and when Stminus is anything but
            ' "N". Take Stcut 12, 70 on hand and 30 already in the grid: 3 units need 36 + 30 = 66
            ' and pass, while 4 units need 48 + 30 = 78 and are refused.
            If mNSerial <> "F" Then
                If mStminus = "N" Then
                    If Mstocksum < (mQuan * Mstcut) + mStock Then
                        System.Windows.Forms.MessageBox.Show(mWarningMsg3 & " (" & mLocation.Split(" ")(0) & ")", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' On refusal the focused row is removed, focus moves to the row index kept
                        ' in mItem, and nothing is added.
                        GridView.DeleteRow(GridView.FocusedRowHandle)
                        GridView.FocusedRowHandle = mItem
                        myConn.Close()
                        Exit Sub
                    End If
                End If
            End If

            ' This lookup matches Stcode only, not the barcode. It reuses the open connection and
            ' the Seek1 name; under OleDb that is the single positional value.
            mStsel1 = "Select * From View_stcode where Stcode =" & mPrmSeek1 & "  "
            mStsel1 = mStsel1 & " And Stitem= " & mStitem & " "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mStsel1, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mStsel1, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStsel1, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue(mPrmSeek1, "" & SeekCode)
            Dim myViewdataset As DataSet = New DataSet
            myAdapter.Fill(myViewdataset, "View_stcode")

            mAcode = ""
            mCodeTemp = ""

            mSNtype = ""
            mStockQuan = 0
            ' With no view row for this code and unit nothing is added, yet the method still
            ' reaches its end and sets mChkLoop True.
            If myViewdataset.Tables("View_stcode").Rows.Count > 0 Then
                mAcode = myViewdataset.Tables("View_stcode").Rows(0)("Stcode")
                mSNtype = myViewdataset.Tables("View_stcode").Rows(0)("SNtype")
                mCodeTemp = myViewdataset.Tables("View_stcode").Rows(0)("Costtype")
                mStminus = myViewdataset.Tables("View_stcode").Rows(0)("Stminus")
                ' The Stquan written below uses Mstcut from the stock query, while the Stcut
                ' column is filled from the view row.
                If mSNtype = "N" Then
                    ' For a plain item the cost is worked out once for the whole quantity and
                    ' stored in Stdcost.
                    mStockQuan = Me.CalcCost(mAcode, mQuan, mCodeTemp, "")
                    Me.GridView.AddNewRow()
                    ' The item number is the grid's row count at the moment the new row is open.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Item"), GridView.RowCount)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), myViewdataset.Tables("View_stcode").Rows(0)("Stcode"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), myViewdataset.Tables("View_stcode").Rows(0)("Stdes"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), myViewdataset.Tables("View_stcode").Rows(0)("Stgroupcode"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myViewdataset.Tables("View_stcode").Rows(0)("Stitem"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), myViewdataset.Tables("View_stcode").Rows(0)("Usecount"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), myViewdataset.Tables("View_stcode").Rows(0)("Stcut"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), myViewdataset.Tables("View_stcode").Rows(0)("Cuttype"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), mCodeTemp)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stdcost"), mStockQuan)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mStminus)
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mSNtype)
                    GridView.SetFocusedRowCellValue(GridView.Columns("SN"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuan)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuan * Mstcut)

                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationsrc"), mLocation)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationdes"), mTranslocation)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Refstcarditem"), 0)
                    ' The second AddNewRow moves off the filled row so its values are kept, and
                    ' DeleteRow drops the blank row that call opened.
                    GridView.AddNewRow()
                    GridView.DeleteRow(GridView.FocusedRowHandle)

                ElseIf mSNtype = "Y" Then
                    ' Each serial is one unit, so the cost is worked out for a quantity of 1 and
                    ' shared by every row this loop adds.
                    mStockQuan = Me.CalcCost(mAcode, 1, mCodeTemp, "")
                    ' Serials come from the form's mySN table, and the number of rows added equals
                    ' the number of new serials rather than mQuan. A serial already in the grid's
                    ' SN column is skipped without a message, so calling again does not add it
                    ' twice.
                    For mSeq = 0 To myDataset.Tables("mySN").Rows.Count - 1
                        Dim mChkWarning As Boolean = False
                        For iR = 0 To GridView.RowCount - 1
                            If GridView.GetRowCellValue(iR, GridView.Columns("SN")) = myDataset.Tables("mySN").Rows(mSeq).Item("SN") Then
                                mChkWarning = True
                            End If
                        Next

                        If mChkWarning = False Then
                            GridView.AddNewRow()
                            GridView.SetFocusedRowCellValue(GridView.Columns("Item"), myDataset.Tables("mySN").Rows(mSeq).Item("Item"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), myViewdataset.Tables("View_stcode").Rows(0)("Stcode"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), myViewdataset.Tables("View_stcode").Rows(0)("Stdes"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), myViewdataset.Tables("View_stcode").Rows(0)("Stgroupcode"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myViewdataset.Tables("View_stcode").Rows(0)("Stitem"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), myViewdataset.Tables("View_stcode").Rows(0)("Usecount"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), myViewdataset.Tables("View_stcode").Rows(0)("Stcut"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), myViewdataset.Tables("View_stcode").Rows(0)("Cuttype"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), mCodeTemp)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stdcost"), mStockQuan)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mStminus)
                            GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mSNtype)
                            GridView.SetFocusedRowCellValue(GridView.Columns("SN"), myDataset.Tables("mySN").Rows(mSeq).Item("SN"))
                            ' Quan and Stquan are both 1 here, with no Stcut scaling.
                            GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 1.0)
                            ' The source location comes from each serial's own SNLocation, not
                            ' from mLocation.
                            GridView.SetFocusedRowCellValue(GridView.Columns("Locationsrc"), myDataset.Tables("mySN").Rows(mSeq).Item("SNLocation"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("Locationdes"), mTranslocation)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Refstcarditem"), 0)
                            GridView.AddNewRow()
                            ' Same add-then-delete step as above, done once for each serial added.
                            GridView.DeleteRow(GridView.FocusedRowHandle)
                        End If
                    Next
                ElseIf mSNtype = "F" Then
                    ' mline counts grid rows that already hold this code with the same serial.
                    Dim mline As Integer = 0
                    For myRow = 0 To GridView.RowCount - 1
                        If mAcode = GridView.GetRowCellValue(myRow, "Stcode") And Trim(mLocation.Split("=")(1)) = GridView.GetRowCellValue(myRow, "SN") Then
                            mline = mline + 1
                        End If
                        ' A grid row with this code and the same card item stops the call at once
                        ' with mWarningMsg9, even before the serial count is finished.
                        If mAcode = GridView.GetRowCellValue(myRow, "Stcode") And Trim(mLocation.Split("=")(2)) = GridView.GetRowCellValue(myRow, "Refstcarditem") Then
                            System.Windows.Forms.MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            myConn.Close()
                            Exit Sub
                        End If
                    Next
                    ' Only a serial not yet in the grid is added, and its cost is worked out for
                    ' that serial.
                    If mline = 0 Then
                        mStockQuan = Me.CalcCost(mAcode, mQuan, mCodeTemp, Trim(mLocation.Split("=")(1)))
                        Me.GridView.AddNewRow()
                        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), GridView.RowCount)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), myViewdataset.Tables("View_stcode").Rows(0)("Stcode"))
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), myViewdataset.Tables("View_stcode").Rows(0)("Stdes"))
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), myViewdataset.Tables("View_stcode").Rows(0)("Stgroupcode"))
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myViewdataset.Tables("View_stcode").Rows(0)("Stitem"))
                        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), myViewdataset.Tables("View_stcode").Rows(0)("Usecount"))
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), myViewdataset.Tables("View_stcode").Rows(0)("Stcut"))
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), myViewdataset.Tables("View_stcode").Rows(0)("Cuttype"))
                        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), mCodeTemp)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stdcost"), mStockQuan)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mStminus)
                        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mSNtype)

                        GridView.SetFocusedRowCellValue(GridView.Columns("SN"), Trim(mLocation.Split("=")(1)))
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuan)
                        ' As in the plain case, the quantity is scaled by Mstcut from the stock
                        ' query. For example, 2 units with Stcut 6 give 12.
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuan * Mstcut)

                        ' Here the source location is the trimmed part before the first "=", not
                        ' the first space-separated token.
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationsrc"), Trim(mLocation.Split("=")(0)))
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationdes"), mTranslocation)
                        ' The third "=" part must hold an integer, otherwise CInt throws into the
                        ' Catch.
                        GridView.SetFocusedRowCellValue(GridView.Columns("Refstcarditem"), CInt(Trim(mLocation.Split("=")(2))))
                        GridView.AddNewRow()
                        GridView.DeleteRow(GridView.FocusedRowHandle)
                    Else
                        ' A serial already in the grid for this code is refused with mWarningMsg7.
                        System.Windows.Forms.MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
            End If
            mySqldr.Close()
            ' Reached only when no check refused the request and no error occurred.
            mChkLoop = True
            myConn.Close()
        Catch ex As Exception
            ' Any failure in the Try, conversions included, shows the message, closes the
            ' connection and turns off KeyPreview, while mChkLoop stays False.
            System.Windows.Forms.MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Me.KeyPreview = False
        End Try
    End Sub

End Class
