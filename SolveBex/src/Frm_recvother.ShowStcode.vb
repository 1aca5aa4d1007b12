' Looks up a stock item by code or barcode and fills the focused row of the form's DevExpress grid
' with that item's details, quantities and location. It then prices the row and checks whether the
' same item is already in the grid. Depending on the item's SNtype, it may open a serial-number or
' receive-lot window. The method works through form-level fields (myConn, myCmd, mySqldr,
' mChkLoop, mShowSN, mShowFIFO and KeyPreview), so later routines see the state it leaves behind.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO.File
Imports System.Runtime.InteropServices.Marshal
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SeekCode is matched against either Stcode or Barcodeitem. mQuanstock is the quantity entered
    ''' for the row and scales both the stock quantity and the cost input.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String, ByVal mQuanstock As Decimal)
        Dim mySql As String = ""
        Dim mStcode As String
        Dim mCostType As String
        Dim mItem As Integer
        Dim mCost As Decimal
        Dim mChk As Boolean
        ' These flags are reset on every call, so an earlier lookup's SN or lot state never
        ' carries over when this item has no SNtype match.
        mChkLoop = False
        mShowSN = False
        mShowFIFO = False

        ' The command object has to come from the same provider as the connection: 0 is OleDb, 1
        ' is SQL Server and 2 is MySQL.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        ' The open check allows for a form-level connection object. The connection string is
        ' reapplied on every call before opening.
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds "?" placeholders by position, so its query needs two parameters. The
            ' named providers let a single @SeekCode fill both references.
            If myDatabasetype = 0 Then
                mySql = "Select * From View_stcode where Stcode = ? Or Barcodeitem = ? Order by Stitem"
            Else
                mySql = "Select * From View_stcode where Stcode = @SeekCode Or Barcodeitem = @SeekCode Order by Stitem"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@SeekCode", SeekCode)
                If myDatabasetype = 0 Then
                    ' Adding this second value only for OleDb keeps the parameter count equal to
                    ' the two "?" marks. The name is ignored there; only the order matters.
                    .Parameters.AddWithValue("@SeekCode2", SeekCode)
                End If
                mySqldr = .ExecuteReader
            End With
            ' Only one Read is done, so when several rows match, only the first in Stitem order is
            ' used. HasRows reports whether the query returned rows at all, whatever this Read
            ' returned.
            mySqldr.Read()
            mStcode = ""
            mCostType = ""
            mItem = 0
            If mySqldr.HasRows = True Then

                mStcode = mySqldr.Item("Stcode")
                mItem = mySqldr.Item("Stitem")

                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mySqldr.Item("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), mySqldr.Item("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), mySqldr.Item("Stgroupcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                ' Location depends on SNtype. For "Y" and "F" it is blanked. For "N" it takes the
                ' form's myLocationcode when that is non-blank, and otherwise the item's
                ' Locationmain. Any other SNtype leaves the cell as it was.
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

                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mySqldr.Item("Stminus"))
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mySqldr.Item("SNtype"))
                ' SNshow mirrors SNtype ("Y", "F", or empty for "N") and sets which follow-up
                ' window opens further down.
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
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuanstock)
                ' Stock quantity is the unit factor times the entered quantity; for example, Stcut
                ' 12 and quantity 3 give Stquan 36.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mySqldr.Item("Stcut") * mQuanstock)
                'CalcCost
                mCost = 0
                ' The same product is passed as the second argument to the cost routine, together
                ' with the item code and its cost type.
                mCost = mySqldr.Item("Stcut") * mQuanstock
                ' The reader is closed here, before the cost routines and duplicate check run, so
                ' it no longer holds the shared connection.
                mySqldr.Close()

                ' When myCalcStockTotal is "N" the row is priced with CalcCost; any other value
                ' uses CalcCostStockTotal. CalcAmount then runs after either one.
                If myCalcStockTotal = "N" Then
                    CalcCost(mStcode, mCost, mCostType)
                Else
                    CalcCostStockTotal(mStcode, mCost, mCostType)
                End If
                CalcAmount()

                ' Duplicates are checked on the Stcode and Stitem pair across the grid. If the
                ' user answers No, the row is reset to the same blank defaults used for a failed
                ' lookup, and the method leaves early. The Finally block still runs after that
                ' early exit.
                mChk = CheckDup2Value(mStcode, mItem, "Stcode", "Stitem", Me.GridView)
                If mChk = True Then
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
                        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                        CalcAmount()
                        GridView.Focus()
                        Me.KeyPreview = True
                        Exit Sub
                    End If

                End If

                ' mChkLoop is False while Stcode is rewritten with the resolved code, which
                ' replaces a barcode the user typed. It is set back to True before the
                ' serial-number window opens.
                If mShowSN = True Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mStcode)
                    mChkLoop = True
                    ShowSNWindows()
                End If
                ' Same sequence as the serial-number branch, but for items tracked by receive lot.
                If mShowFIFO = True Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mStcode)
                    mChkLoop = True
                    ShowRecvlot()
                End If

            Else
                ' When no item matches, the row is reset to blank defaults unless its Stcode is
                ' "-". A row marked "-" keeps its contents.
                If GridView.GetFocusedRowCellValue(GridView.Columns("Stcode")) <> "-" Then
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
                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                    CalcAmount()
                End If
            End If
            ' In the found path the reader was already closed above. Closing it again does
            ' nothing, and this close also covers the not-found path.
            mySqldr.Close()

        Catch ex As Exception
            ' Any failure, including a failed open or a missing column, is reported by adding the
            ' exception text to mErrorMsg.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' This runs on every exit, including the early Exit Sub and errors. It sets mChkLoop
            ' back to True, turns KeyPreview off and closes the connection.
            mChkLoop = True
            Me.KeyPreview = False
            myConn.Close()
        End Try

    End Sub
End Class
