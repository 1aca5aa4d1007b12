' Looks up a stock item by code or barcode and fills the focused row of the form's grid with its
' details, location, cost and serial/lot settings. The ADO.NET provider is chosen from
' myDatabasetype, and the stock, cost and amount routines that follow are picked by
' myCalcStockTotal. A duplicate check may cancel the row. When the item's SNtype asks for it,
' serial or lot entry is opened. Form-wide flags mChkLoop, mShowSN and mShowFIFO are set here, and
' mChkLoop is false from the start until the end or until just before the serial or lot window
' opens.
Imports System.Threading.Thread
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Management
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports System.IO.Ports
Imports System.Drawing.Printing

Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SeekCode is matched against both Stcode and Barcodeitem, so either an item code or a barcode
    ''' finds the item; a Nothing SeekCode is sent as an empty string.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String)
        Dim StrSql As String
        Dim mStcode As String
        Dim mCostType As String
        Dim mStminus As String
        Dim mStitem As Integer
        Dim mStCut As Decimal

        mShowSN = False

        StrSql = ""
        mChkLoop = False

        ' 0 selects OLE DB, 1 SQL Server and 2 MySQL; any other value leaves myConn and myCmd as
        ' they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                Dim myDr_a3 As OleDbDataReader
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
                Dim myDr_a3 As SqlDataReader
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                Dim myDr_a3 As MySqlDataReader
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Try
            With myConn
                ' Closing first lets the shared connection object be reopened with myStrConn even
                ' if a previous call left it open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OLE DB binds the ? markers by position rather than name, so only the order of the
            ' two parameters added below matters there; the other providers bind by the @SeekCode1
            ' and @SeekCode2 names.
            If myDatabasetype = 0 Then
                StrSql = "Select * From View_stcode where Stcode = ? Or Barcodeitem = ?"
            Else
                StrSql = "Select * From View_stcode where Stcode = @SeekCode1 Or Barcodeitem = @SeekCode2"
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                .Parameters.AddWithValue("@SeekCode1", If(SeekCode, ""))
                .Parameters.AddWithValue("@SeekCode2", If(SeekCode, ""))
                mySqldr = .ExecuteReader
            End With

            ' Only the first returned row is used; if a code matches one item's Stcode and another
            ' item's Barcodeitem, whichever row the view returns first fills the grid.
            mySqldr.Read()

            mStcode = ""
            mCostType = ""
            mStminus = ""
            mStCut = 0
            mStitem = 0

            If mySqldr.HasRows = True Then
                mStcode = mySqldr.Item("Stcode")
                mStitem = mySqldr.Item("Stitem")

                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mySqldr.Item("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), mySqldr.Item("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), mySqldr.Item("Stgroupcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))

                ' Serial ("Y") and lot ("F") items get a blank location. For "N" items,
                ' myLocationcode is used when set and the item's Locationmain otherwise; for
                ' example, a myLocationcode of "  " trims to length 0, so Locationmain is used.
                If mySqldr.Item("SNtype") = "Y" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                End If

                If mySqldr.Item("SNtype") = "F" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                End If

                If mySqldr.Item("SNtype") = "N" Then
                    If Trim(myLocationcode).Length = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationmain"))
                    Else
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), myLocationcode)
                    End If
                End If


                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), mySqldr.Item("Cuttype"))
                mCostType = mySqldr.Item("Costtype")

                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), mCostType)
                mStminus = mySqldr.Item("Stminus")

                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mStminus)
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mySqldr.Item("SNtype"))

                ' SNtype decides which follow-up window opens. For any SNtype other than Y, F or
                ' N, mShowSN stays false from the top of the method, but mShowFIFO keeps whatever
                ' value an earlier call left.
                If mySqldr.Item("SNtype") = "Y" Then
                    mShowSN = True
                    mShowFIFO = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "Y")
                End If

                If mySqldr.Item("SNtype") = "F" Then
                    mShowSN = False
                    mShowFIFO = True
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "F")
                End If

                If mySqldr.Item("SNtype") = "N" Then
                    mShowSN = False
                    mShowFIFO = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                End If

                ' One unit is entered by default, and Stquan is Stcut times that unit; for
                ' example, an Stcut of 12 gives an Stquan of 12.
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mySqldr.Item("Stcut") * 1)
                ' Stcut is copied out before the reader is closed, because the reader's fields
                ' cannot be read after Close.
                Dim mStCutValue As Decimal = 0
                mStCutValue = mySqldr.Item("Stcut")

                mySqldr.Close()

                ' Only a myCalcStockTotal of exactly "N" uses the per-row stock and cost routines;
                ' every other value, including an empty one, uses the StockTotal variants.
                If myCalcStockTotal = "N" Then
                    CheckQuanInStock(1)
                Else
                    CheckQuanInStockTotal(1)
                End If

                If myCalcStockTotal = "N" Then
                    CalcCost(mStcode, mStCutValue, mCostType, "")
                Else
                    CalcCostStockTotal(mStcode, mStCutValue, mCostType, "")
                End If

                ' CalcAmount runs after the stock and cost routines above.
                CalcAmount("")

                ' When CheckDup2Value reports the Stcode/Stitem pair, answering No resets the row
                ' to the same defaults as a code that is not found and leaves without opening
                ' serial or lot entry. Answering Yes keeps the row and continues.
                If CheckDup2Value(mStcode, mStitem, "Stcode", "Stitem", GridView) = True Then
                    If MessageBox.Show(mDupMsg2, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "1")
                        GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")

                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)

                        GridView.Focus()
                        Exit Sub
                    End If
                End If

                ' mChkLoop is held false while Stcode is written again with the found code, then
                ' set true before the serial window opens.
                If mShowSN = True Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mStcode)
                    mChkLoop = True
                    ShowSNWindows()
                End If

                ' This follows the same pattern as the serial case, but opens lot selection
                ' instead.
                If mShowFIFO = True Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mStcode)
                    mChkLoop = True
                    ShowSetlot()
                End If

            Else
                ' When no item matches, a row whose Stcode is "-" keeps its contents. Any other
                ' row is reset to empty text, zero quantities and costs, and the defaults Cuttype
                ' "Y", Costtype "1", Stminus "Y" and SNtype "1".
                If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "1")
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")

                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                End If
            End If

            ' On the not-found path the reader is still open at this point and is closed here.
            mySqldr.Close()

            mChkLoop = True

            KeyPreview = False

            myConn.Close()

        Catch ex As Exception
            ' The error text is prefixed with mErrorMsg. The Finally block below still restores
            ' the flags.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' Finally runs on every exit, including the Exit Sub after the duplicate prompt. This
            ' means mChkLoop and KeyPreview are always reset and the connection is closed,
            ' whichever path the method took.
            mChkLoop = True
            KeyPreview = False
            myConn.Close()
        End Try
    End Sub

End Class
