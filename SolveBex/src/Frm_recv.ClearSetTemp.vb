' Partial code of the goods-receipt form that resets it for a new entry. ClearText puts the
' header, supplier and totals fields back to their defaults, then calls SetTemp and SetTempSN.
' Those two, and SetTempBlank, open a connection of the type chosen by myDatabasetype and fill
' empty tables from Recvdetail, View_cash, Recvlotno and RecvSN. The grid and the shared datasets
' (myDsCash, myDsRecvLot, myDsRecvSN) then hold the right columns. The shared fields myConn,
' myAdapter and mChkLoop are reused by each loader, so the loaders run one after another, never
' nested.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO.StringReader
Imports System.Data
Imports System.Data.OleDb

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering

Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Swallows the Enter key (character 13) at form level so it does not reach the default key
    ''' handling as a typed character.
    ''' </summary>
    Private Sub Frm_recv_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then e.Handled = True

    End Sub

    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to "Add" mode. Header and totals are cleared first, then the detail grid and
    ''' the cash, lot and serial tables are rebuilt. Focus goes to the document number last, once
    ''' the grid is bound.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add") '"รับสินค้า เพิ่มข้อมูล"
        ' Only in workround mode "N" is the transaction day moved to today and the round code
        ' cleared. Otherwise the previous myTransday carries over into TxtDays and TxtDateline.
        If myWorkround = "N" Then
            myTransday = Now.Date
            myRoundcode = ""
        End If


        TxtDocno.Text = ""
        TxtRefdoc.Text = ""
        TxtPodoc.Text = ""
        TxtDays.DateTime = myTransday
        TxtTimes.Text = Timenow()

        TxtApcode.Text = ""
        TxtAptitle.Text = ""
        TxtApname.Text = ""
        TxtApaddr1.Text = ""
        TxtApaddr2.Text = ""
        TxtApemail.Text = ""
        TxtAptel.Text = ""
        TxtApfax.Text = ""
        TxtAptaxid.Text = ""
        TxtApbranchcode.Text = ""
        ComboBuytype.SelectedIndex = 0
        TxtDateline.DateTime = myTransday
        ' mySetTax is taken as 1-based while the combo index is 0-based, so a setting of "2"
        ' selects index 1.
        ComboTaxtype.SelectedIndex = CInt(mySetTax) - 1
        TxtTaxrate.Value = myTaxrate
        TxtTotalamount.Value = 0
        TxtTotalreducepercent.Value = 0
        TxtTotalreducemoney.Value = 0
        TxtRefdeposit.Text = ""
        TxtTotaldeposit.Value = 0

        TxtTotalall.Value = 0
        TxtTotaltrade.Value = 0
        TxtTotaltax.Value = 0
        TxtTotalremain.Value = 0
        TxtTotalnovat.Value = 0

        TxtComments.Text = ""
        ChkPoremain.Checked = False

        SetTemp()

        SetTempSN()

        TxtDocno.Focus()

    End Sub

    ''' <summary>
    ''' Binds GridControl to an empty Recvdetail table and pre-fills it with numbered blank lines.
    ''' It also loads the empty View_cash and Recvlotno tables into myDsCash and myDsRecvLot. All
    ''' three queries share one open connection, which is closed at the end.
    ''' </summary>
    Private Sub SetTemp()

        Dim i As Integer
        Dim myds As DataSet
        Dim mySQL As String = ""

        ' mChkLoop stays False for the whole load and is set back to True in Finally, even after
        ' an error, so code that checks it can tell a load is in progress.
        mChkLoop = False
        Select Case myDatabasetype
            Case 0 '"Access"
                myConn = New OleDbConnection
            Case 1 '"MSSQL"
                myConn = New SqlClient.SqlConnection()
            Case 2 '"MySQL"
                myConn = New MySql.Data.MySqlClient.MySqlConnection()
            ' Any other database type leaves myConn as the object it already held. The Open below
            ' then reuses that object with myStrConn.
            Case Else
                '"OleDbConnection"
        End Select

        mySQL = ""
        ' The WHERE clause filters on a fixed literal Docno. Fill therefore builds the full
        ' Recvdetail column set, and the only rows returned are those whose Docno equals that
        ' literal.
        mySQL = "Select * From Recvdetail Where Docno='XXXXBLANKXXXX' "
        Try
            With myConn
                ' An already open connection is closed first, because ConnectionString cannot be
                ' changed while it is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0 '"Access"
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1 '"MSSQL"
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2 '"MySQL"
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                Case Else
                    '"OleDbConnection"
            End Select
            myds = New DataSet
            ' Because the connection is already open, Fill leaves it open, so the later fills
            ' reuse it without reopening.
            myAdapter.Fill(myds, "Recvdetail")
            GridControl.DataSource = myds.Tables("Recvdetail")

                ' The number of blank lines depends on the form size: 11 normally and 26 for
                ' "FHD". The loop then adds rows 1..11 or 1..26.
                Dim myline As Integer = 11
                If myFormSize = "FHD" Then myline = 26
                For i = 1 To myline
                    ' AddNewRow makes the new row the focused one, so each SetFocusedRowCellValue
                    ' below writes into the row just added.
                    GridView.AddNewRow()
                    ' Item holds the 1-based line number, so with 11 lines the items run 1 to 11.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Item"), i)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                    ' New lines default to Cuttype "Y", Costtype "1", Stminus "Y", SNtype "N" and
                    ' Vatcalc "Y". Quantities, costs and discounts all start at 0.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Buyacc"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")

                Next i

            ' Focus returns to the first line after the loop leaves it on the last added row.
            GridView.MoveFirst()

            '------------
            mySQL = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0 '"Access"
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1 '"MSSQL"
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2 '"MySQL"
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                Case Else
                    '"OleDbConnection"
            End Select

            ' myDsCash is replaced with a fresh DataSet, not reused, so any earlier cash rows are
            ' dropped along with their table.
            myDsCash = New DataSet
            myDsCash.Clear()
            myAdapter.Fill(myDsCash, "View_cash")

        ' show Lot & ExpireDate
            mySQL = "Select * From Recvlotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0 '"Access"
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1 		'"MSSQL"
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2 '"MySQL"
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                Case Else
            End Select

            ' myDsRecvLot takes the lot number and expiry structure from Recvlotno, filled under
            ' the same table name.
            myDsRecvLot = New DataSet
            myDsRecvLot.Clear()

            myAdapter.Fill(myDsRecvLot, "Recvlotno")
            ' show Lot & ExpireDate
            myConn.Close()
        Catch ex As Exception
            ' Any failure in connecting or filling shows the exception text after mErrorMsg. The
            ' grid and datasets then keep whatever was assigned before the failing step.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Works like SetTemp but binds the grid to the empty Recvdetail table with no blank lines
    ''' added. It refreshes only myDsCash; myDsRecvLot is left as it was.
    ''' </summary>
    Private Sub SetTempBlank()
        Dim mySQL As String = ""
        Dim myDs As DataSet

        mChkLoop = False
        Select Case myDatabasetype
            Case 0 '"Access"
                myConn = New OleDbConnection
            Case 1 '"MSSQL"
                myConn = New SqlClient.SqlConnection()
            Case 2 '"MySQL"
                myConn = New MySql.Data.MySqlClient.MySqlConnection()
            Case Else
                '"OleDbConnection"
        End Select
        mySQL = ""
        ' This filter uses the literal 'BLANK' rather than the literal in SetTemp. Rows with that
        ' Docno, if any, appear in the grid.
        mySQL = "Select * From Recvdetail Where Docno='BLANK' "
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0 '"Access"
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1 '"MSSQL"
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2 '"MySQL"
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                Case Else
                    '"OleDbConnection"
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Recvdetail")
            ' No rows are added here, so the grid shows only what the query returned.
            GridControl.DataSource = myDs.Tables("Recvdetail")

            '------------
            mySQL = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0 '"Access"
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1 		'"MSSQL"
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2 '"MySQL"
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                Case Else
            End Select

            myDsCash = New DataSet
            myDsCash.Clear()
            myAdapter.Fill(myDsCash, "View_cash")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads an empty serial-number table from RecvSN into myDsRecvSN on its own connection. It
    ''' uses the same open, fill and close pattern and the same mChkLoop handling as SetTemp.
    ''' </summary>
    Private Sub SetTempSN()
        Dim mySQL As String = ""

        mChkLoop = False
        Select Case myDatabasetype
            Case 0 '"Access"
                myConn = New OleDbConnection
            Case 1 '"MSSQL"
                myConn = New SqlClient.SqlConnection()
            Case 2 '"MySQL"
                myConn = New MySql.Data.MySqlClient.MySqlConnection()
            Case Else
                '"OleDbConnection"
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mySQL = "Select * From RecvSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0 '"Access"
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1 		'"MSSQL"
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2 '"MySQL"
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                Case Else
            End Select
            myDsRecvSN = New DataSet
            myDsRecvSN.Clear()
            ' The table is stored as "mySN", not "RecvSN", so any code reading myDsRecvSN must
            ' look it up by that name.
            myAdapter.Fill(myDsRecvSN, "mySN")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The flag is restored and the connection closed in Finally, so a failed fill does not
            ' leave mChkLoop False.
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

End Class
