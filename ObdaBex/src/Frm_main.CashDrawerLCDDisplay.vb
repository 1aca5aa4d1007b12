' Loads working data for the current sale and drives two serial peripherals: a cash drawer and a
' customer pole display. SetDsTemp and SetDsCash choose connection, adapter and command classes
' from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL). They fill the form-level datasets mDsTemp
' and mDsCash, and SetDsCash also sets mArShowacccode for credit sales. OpenCashdrawer either
' prints a page through PrintOpencash or writes one character to SerialPort. ShowLCDDisplay runs
' whenever the total label changes and sends the item and total values over LCDPort as two padded
' 20-character lines.
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    'ดึงTable Temp
    Private Sub SetDsTemp()
        If myDatabasetype = 0 Then
            myAccConn = New OleDb.OleDbConnection
        ElseIf myDatabasetype = 1 Then
            myAccConn = New SqlClient.SqlConnection
        ElseIf myDatabasetype = 2 Then
            myAccConn = New MySql.Data.MySqlClient.MySqlConnection
        End If
        Dim mSql As String = ""
        Try
            If myAccConn.State = ConnectionState.Open Then myAccConn.Close()
            With myAccConn
                .ConnectionString = myAccStrConn
                .Open()
            End With

            ' Only rows whose Acccode is the literal text Blank are loaded into the GJtempdetail
            ' table of mDsTemp.
            mSql = "Select * From GJtempdetail Where Acccode='Blank' "
            If myDatabasetype = 0 Then
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, CType(myAccConn, OleDb.OleDbConnection))
            ElseIf myDatabasetype = 1 Then
                myAdapter = New System.Data.SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, CType(myAccConn, SqlClient.SqlConnection))
            ElseIf myDatabasetype = 2 Then
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, CType(myAccConn, MySql.Data.MySqlClient.MySqlConnection))
            End If
            ' A new DataSet is built on every call, so rows from an earlier load are dropped
            ' rather than merged.
            mDsTemp = New DataSet
            mDsTemp.Clear()
            myAdapter.Fill(mDsTemp, "GJtempdetail")
            myAccConn.Close()
        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so callers carry on with whatever
            ' mDsTemp now holds.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myAccConn.Close()
        End Try
    End Sub
    Private Sub SetDsCash()
        If myDatabasetype = 0 Then
            myConn = New OleDb.OleDbConnection
            myCmd = New OleDb.OleDbCommand
        ElseIf myDatabasetype = 1 Then
            myConn = New SqlClient.SqlConnection
            myCmd = New SqlClient.SqlCommand
        ElseIf myDatabasetype = 2 Then
            myConn = New MySql.Data.MySqlClient.MySqlConnection
            myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End If
        Dim mSql As String = ""
        Dim mDr_ As OleDb.OleDbDataReader
        Dim mDr As SqlClient.SqlDataReader
        Dim mMyDtr As MySql.Data.MySqlClient.MySqlDataReader
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            With myConn
                .ConnectionString = myStrConn
                .Open()
            End With
            ' SqlClient and MySQL bind named parameters, while OleDb uses positional "?" markers.
            ' For OleDb, the values must therefore be added in the same order as they appear in
            ' the SQL: Srcdoc first, then Refdoc.
            Dim mPrmSrcdoc As String = "@Srcdoc"
            Dim mPrmRefdoc As String = "@Refdoc"
            Dim mPrmArcode As String = "@Arcode"
            If myDatabasetype = 0 Then
                mPrmSrcdoc = "?"
                mPrmRefdoc = "?"
                mPrmArcode = "?"
            End If
            mSql = "Select * From View_cash" & _
                   " Where Srcdoc = " & mPrmSrcdoc & _
                   " And  Refdoc = " & mPrmRefdoc & _
                   " Order By Acccode"
            If myDatabasetype = 0 Then
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, CType(myConn, OleDb.OleDbConnection))
            ElseIf myDatabasetype = 1 Then
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, CType(myConn, SqlClient.SqlConnection))
            ElseIf myDatabasetype = 2 Then
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, CType(myConn, MySql.Data.MySqlClient.MySqlConnection))
            End If
            ' The names given here matter only to the named providers. OleDb ignores them and
            ' matches values by position. The If operator replaces only Nothing with an empty
            ' string.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Srcdoc", If(myFormName, ""))
            myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", If(LabelDocno.Text, ""))
            mDsCash = New DataSet
            mDsCash.Clear()
            myAdapter.Fill(mDsCash, "View_cash")
            mArShowacccode = ""
            ' A first character of "2" in LabelSaletype marks a credit sale. Only then is the
            ' customer's account code looked up in Arcode.
            If Mid(LabelSaletype.Text, 1, 1) = "2" Then 'credit
                mSql = "Select * From Arcode Where Arcode=" & mPrmArcode
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Parameters.AddWithValue("@Arcode", If(LabelArcode.Text, ""))
                    mySqldr = .ExecuteReader
                End With
                ' If no Arcode row matches, or its Acccode is DBNull, mArShowacccode stays as the
                ' empty string set above.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("Acccode")) = False Then
                        mArShowacccode = CType(mySqldr.Item("Acccode"), String)
                    End If
                End If
                mySqldr.Close()
            End If
            ' The connection is closed again in Finally, so it is released even when the fill or
            ' the reader throws.
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub


    Private Sub ToolsBtnOpencashdrawer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnOpencashdrawer.Click
        OpenCashdrawer()
    End Sub
    Private Sub OpenCashdrawer()
        ' A blank port setting or POS_cashdrawer = "N" disables the drawer. The special value
        ' "PRN" sends a print job instead of using a serial port.
        If Trim(myCashdrawerComport).Length = 0 Then Exit Sub
        If POS_cashdrawer = "N" Then Exit Sub
        If myCashdrawerComport = "PRN" Then
            PrintOpencash.Print()
            Exit Sub
        End If
        Try
            ' Any open session is closed first because PortName can only be changed while the port
            ' is closed. The port is then reopened at 9600 baud, sent the single character "0",
            ' and closed again.
            If SerialPort.IsOpen = True Then
                SerialPort.Close()
            End If
            If SerialPort.IsOpen = False Then
                SerialPort.PortName = myCashdrawerComport
                SerialPort.BaudRate = 9600
                SerialPort.Open()
                SerialPort.Write("0")
                SerialPort.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub PrintOpencash_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintOpencash.PrintPage
        Dim myPrintFont As Font = BtnPersoncode.Font
        Dim LineX As Integer = 5
        Dim mLineY As Integer = 0
        ' The page holds a single dot at x=5, y=0, drawn in the font of BtnPersoncode.
        e.Graphics.DrawString(".", myPrintFont, Brushes.Black, LineX, mLineY)
        mLineY = mLineY + 20
    End Sub
    Private Sub LabelTotalallshow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTotalallshow.TextChanged
        If Trim(myDisplayComport).Length > 0 Then
            ' The focused grid row's Amount is passed as the item value, and the displayed total
            ' is passed in mode "I".
            ShowLCDDisplay("I", LabelTotalallshow.Text, GridView.GetFocusedRowCellValue("Amount"))
        End If
    End Sub
    Public Sub ShowLCDDisplay(ByVal mShowmode As String, ByVal mShowTotal As String, ByVal mShowItem As String)
        ' Empty or zero inputs become "0.00". A non-numeric string makes CDec throw here, before
        ' the Try, so that exception reaches the caller.
        If Trim(mShowItem).Length > 0 Then
            If CDec(mShowItem) = 0 Then
                mShowItem = "0.00"
            End If
        Else
            mShowItem = "0.00"
        End If
        If Trim(mShowTotal).Length > 0 Then
            If CDec(mShowTotal) = 0 Then
                mShowTotal = "0.00"
            End If
        Else
            mShowTotal = "0.00"
        End If
        ' The port is reconfigured on every call, using 9600 baud, 8 data bits, no parity and one
        ' stop bit.
        If LCDPort.IsOpen = True Then LCDPort.Close()
        ' Failures inside this block are discarded silently, unlike OpenCashdrawer, which shows a
        ' message.
        Try
            With LCDPort
                .PortName = myDisplayComport
                .BaudRate = 9600
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
            End With
            LCDPort.Open()
            Dim mOutSendLcd As String = ""
            Dim mLenLine1 As Integer = 0
            Dim mLenLine2 As Integer = 0
            Dim mCurr As Integer = 0
            Dim mTotal As String = Trim(mShowTotal)
            Dim mItem As String = Trim(mShowItem)
            ' The item is reformatted with thousands separators and also shown on screen in
            ' LbShowLCD. A zero value would format as ".00", so it is replaced with "0.00".
            LbShowLCD.Text = Format(CDec(mItem), "#,###,###,###.00")
            If CDec(LbShowLCD.Text) = 0 Then LbShowLCD.Text = "0.00"
            mItem = LbShowLCD.Text
            ' Values are right-aligned in 12 characters. For example, 1234.5 becomes "1,234.50" (8
            ' characters), which gets 4 leading spaces and yields "ITEM  =     1,234.50". Values
            ' longer than 12 characters get no padding.
            mLenLine1 = 12 - mItem.Length
            For mCurr = 0 To mLenLine1 - 1
                mItem = " " & mItem
            Next
            ' Mode "C" labels the first line as change. Any other mode, such as "I", labels it as
            ' item.
            If mShowmode = "C" Then
                mItem = "CHG   = " & mItem
            Else
                mItem = "ITEM  = " & mItem
            End If

            ' The total is padded as given and is not reformatted. For example, "150.00" gets 6
            ' leading spaces to become "TOTAL =       150.00".
            mLenLine2 = 12 - mTotal.Length
            For mCurr = 0 To mLenLine2 - 1
                mTotal = " " & mTotal
            Next
            mTotal = "TOTAL = " & mTotal
            ' Both lines are written back to back with no separator, which gives 40 characters
            ' when each value fits in 12.
            LCDPort.Write(mItem & mTotal)
        Catch ex As Exception
        End Try
    End Sub
End Class
