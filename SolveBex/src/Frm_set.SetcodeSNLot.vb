' Loads a set item's header onto the form from a code or barcode lookup, and sends each grid row's
' buttons to a serial-number, lot or stock-count picker dialog. ShowSetcode builds a connection
' and command for the provider chosen by myDatabasetype, queries View_stcode and then Locationcode
' through SqlParamMark and AddSqlParam, and passes the item's code, cut quantity and cost type to
' the cost routines and CalcAmount. The dialog handlers read their results from the shared
' myFormParameterStrA and myFormParameterStrB fields after ShowDialog returns, clearing mChkLoop
' while they write grid cells and setting it again afterwards.
Imports Infragistics.Win
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Math
Imports DevComponents.DotNetBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Win


Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

#Region "Var"
#End Region

#Region "Controls"
#End Region

#Region "Code Design"
    Private Function SqlParamMark(ByVal ParamName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return ParamName
    End Function

    ''' <summary>
    ''' myCmd is held as Object and bound late, so the same code adds a parameter to whichever
    ''' OleDb, SqlClient or MySql command ShowSetcode created; myCmd must exist before this is
    ''' called.
    ''' </summary>
    Private Sub AddSqlParam(ByVal ParamName As String, ByVal ParamValue As Object)
        Dim Prm As Object = myCmd.CreateParameter()
        Prm.ParameterName = ParamName
        Prm.Value = ParamValue
        myCmd.Parameters.Add(Prm)
    End Sub

    ''' <summary>
    ''' Shows the first View_stcode row whose Stcode or Stbarcode equals SeekCode and whose Stitem
    ''' is 1. With no match, only BtnRundocLot is hidden and the fields keep their values. mChkLoop
    ''' stays False unless the whole load succeeds.
    ''' </summary>
    Private Sub ShowSetcode(ByVal SeekCode As String)
        Dim SqlStr As String = ""
        Dim tempStockCode As String
        Dim tempStockDes As String
        Dim tempLocationcode As String
        Dim tempCostType As String
        Dim tempQuan As Decimal
        Dim tempCost As Decimal
        mChkLoop = False
        ' 0 selects OleDb, 1 SqlClient and 2 MySql; any other value leaves myConn and myCmd as
        ' they were.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            With myConn
                ' A connection string can't be changed while the connection is open, so an open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' SeekCode is bound twice under two names because each positional "?" needs its own
            ' parameter; the AddSqlParam calls below must keep this order.
            SqlStr = "Select * From View_stcode where (Stcode =" & _
                                                SqlParamMark("@SeekCode1") & " Or Stbarcode = " & _
                                                SqlParamMark("@SeekCode2") & ") And Stitem=1"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Parameters.Clear()
                AddSqlParam("@SeekCode1", SeekCode)
                AddSqlParam("@SeekCode2", SeekCode)
                'Create SqlDataReader.
                mySqldr = .ExecuteReader()
            End With
            ' Read moves to the first row so the field reads below see it, and HasRows then
            ' decides whether any row matched.
            mySqldr.Read()
            tempStockCode = ""
            tempStockDes = ""
            tempLocationcode = ""
            tempQuan = 0.0
            tempCostType = ""
            BtnRundocLot.Visible = False
            If mySqldr.HasRows = True Then
                tempStockCode = mySqldr("Stcode")
                TxtSetcode.Text = tempStockCode
                TxtSetdes.Text = mySqldr("Stdes")
                TxtSetgroupcode.Text = mySqldr("Stgroupcode")
                TxtSetitem.Value = mySqldr("Stitem")
                TxtSetusecount.Text = mySqldr("Usecount")
                TxtSetcut.Text = mySqldr("Stcut")
                tempLocationcode = mySqldr("Locationmain")
                ' A Cuttype of "Y" selects index 0 and any other value selects index 1.
                If mySqldr("Cuttype") = "Y" Then
                    ComboSetcuttype.SelectedIndex = 0
                Else
                    ComboSetcuttype.SelectedIndex = 1
                End If
                tempCostType = mySqldr("Costtype")
                'Cost
                ComboSetcosttype.SelectedIndex = CInt(mySqldr("Costtype")) - 1
                ComboSetminus.Text = mySqldr("Stminus")
                ' SNtype N, Y and F map to indexes 0, 1 and 2, and only F shows BtnRundocLot; any
                ' other value leaves the combo unchanged.
                If mySqldr("SNtype") = "N" Then
                    ComboSetSNtype.SelectedIndex = 0
                    TxtSetSN.Enabled = False
                    BtnRundocLot.Visible = False
                    BtnRundocLot.Visible = False
                ElseIf mySqldr("SNtype") = "Y" Then
                    ComboSetSNtype.SelectedIndex = 1
                    TxtSetSN.Enabled = True
                ElseIf mySqldr("SNtype") = "F" Then
                    ComboSetSNtype.SelectedIndex = 2
                    TxtSetSN.Enabled = True
                    BtnRundocLot.Visible = True
                End If
                ' The input quantity starts at 1, while the quantity passed to the cost routines
                ' is Stcut.
                TxtSetinputquan.Value = 1
                tempQuan = 0.0
                tempQuan = mySqldr("Stcut")
                TxtSetquan.Value = tempQuan
                ' The reader is closed so that myCmd can run the location query on the same
                ' connection.
                mySqldr.Close()
                SqlStr = "Select * From Locationcode" & _
                        "  Where Locationcode=" & SqlParamMark("@Locationcode") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    AddSqlParam("@Locationcode", tempLocationcode)
                    'Create SqlDataReader.
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' The combo shows the location as "code = description".
                    ComboSetLocationcode.Text = mySqldr("Locationcode") & " = " & mySqldr("Locationdes")
                End If
                mySqldr.Close()
                ' A myCalcStockTotal of "N" uses CalcCost and any other value uses
                ' CalcCostStockTotal; both are tagged "Set", as is the CalcAmount call that
                ' follows.
                If myCalcStockTotal = "N" Then
                    CalcCost(tempStockCode, tempQuan, tempCostType, "Set")
                Else
                    CalcCostStockTotal(tempStockCode, tempQuan, tempCostType, "Set")
                End If
                CalcAmount("Set")
            End If
            mySqldr.Close()
            mChkLoop = True
            myConn.Close()
        Catch Exp As Exception
            MessageBox.Show(mErrorMsg & Exp.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub RpSN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpSN.ButtonClick
        ' SNshow "F" opens the lot dialog and "Y" opens the serial dialog; any other value does
        ' nothing. The called methods check SNtype again.
        If GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("SNshow")) = "F" Then
            ShowSetlot()
        ElseIf GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("SNshow")) = "Y" Then
            ShowSNWindows()
        End If
    End Sub

    Private Sub ShowSNWindows()
        ' The set's serials live in myDataset "mySN" (saved to SetSN): its picker is Frm_sntempset, not the opening-stock one.
        Dim Frm As Frm_sntempset
        ' Rows with SNtype "N" leave before the document number is checked.
        If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
            Exit Sub
        End If
        ' A document number is required because it is handed to the serial dialog.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
            Frm = New Frm_sntempset
            If myFormSize = "ORG" Then
                Frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                Frm.StartPosition = FormStartPosition.CenterScreen
            End If
            Frm.TxtDocno.Text = TxtDocno.Text
            Frm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            Frm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            Frm.TxtItem.Value = CDec(CStr(GridView.GetFocusedRowCellValue("Item")))
            Frm.ShowDialog(Me)
            Frm.Dispose()
            ' A blank result leaves the row as it was; otherwise the value is converted to decimal
            ' and becomes the row's Quan.
            If Trim(myFormParameterStrA).Length > 0 Then
                mChkLoop = False
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                CalcAmount("")
                mChkLoop = True
            End If
        End If
        KeyPreview = False
    End Sub

    Private Sub ShowSetlot()
        Dim Frm As Frm_setlotnumber
        Dim tempDecimal As Decimal
        Dim tempAllCost As Decimal
        Dim tempDate As Date
        Dim tempActiveDate As String
        mChkLoop = False
        ' The dd/MM/yyyy date text is prepared before the lot dialog opens.
        tempActiveDate = TxtDays.DateTime.ToString("dd/MM/yyyy")
        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
            Frm = New Frm_setlotnumber
            If myFormSize = "ORG" Then
                Frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                Frm.StartPosition = FormStartPosition.CenterScreen
            End If

            Frm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            Frm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            Frm.TxtStcode.ForeColor = Color.Red
            Frm.TxtItem.Value = CDec(CStr(GridView.GetFocusedRowCellValue("Item")))
            Frm.LbSrcdoc.Text = Name
            Frm.LbRefdoc.Text = TxtDocno.Text
            ' The lot dialog receives this form's Name, the document number and the mode from
            ' ChkMode(Text) as context.
            Frm.LbChkMode.Text = ChkMode(Text)
            Frm.ShowDialog(Me)
            Frm.Dispose()
            ' myFormParameterStrA is the quantity and myFormParameterStrB the total cost. For A =
            ' 3 and B = 100, Quan and Stquan become 3, Cost becomes 33.33, and Sumcost and Amount
            ' become 100.
            If CDec(myFormParameterStrA) > 0 Then
                tempDecimal = 0
                If CDec(myFormParameterStrA) > 0 Then
                    tempDecimal = Round(CDec(myFormParameterStrB) / CDec(myFormParameterStrA), 2)
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), tempDecimal)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), CDec(myFormParameterStrB))
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CDec(myFormParameterStrB))
            End If
        End If
        ' The totals are recalculated whether or not the dialog ran. For a Sumcost total of 250
        ' and an input quantity of 2, TxtTotalsetcost is 250 and TxtSetcost is 125.
        mChkLoop = True
        GridView.UpdateTotalSummary()
        tempAllCost = 0
        tempAllCost = CDec(Sumcost.SummaryItem.SummaryValue)
        TxtTotalsetcost.Value = tempAllCost
        TxtSetcost.Value = tempAllCost / TxtSetinputquan.Value
        KeyPreview = False
    End Sub

    Private Sub RpUscount_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpUscount.ButtonClick
        Dim Frm As Frm_seekstcount
        ' Lot-tracked rows, where SNshow is "F", don't use the count picker.
        If GridView.GetFocusedRowCellValue("SNshow") = "F" Then Exit Sub
        Frm = New Frm_seekstcount
        Frm.Location = New System.Drawing.Point(159, 101)
        Frm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        Frm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        Frm.ShowDialog(Me)
        Frm.Dispose()
        ' The picked value goes to ShowStcount first and is then written to the row's Stitem cell
        ' while mChkLoop is False.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowStcount(myFormParameterStrA)
            mChkLoop = False
            GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myFormParameterStrA)
            mChkLoop = True
        End If
        KeyPreview = False
    End Sub


#End Region

End Class
