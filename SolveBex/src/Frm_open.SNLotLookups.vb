' Looks up single records, a person code and a stock-count split, from whichever database backend
' is configured, and writes them into form fields or the focused grid row. It also handles grid
' button clicks that open modal lookup dialogs. The dialogs return results through the shared
' strings myFormParameterStrA and myFormParameterStrB, which the handlers read after ShowDialog
' returns. Each lookup opens and closes its own connection from myStrConn, choosing OleDb,
' SqlClient or MySQL classes by myDatabasetype. The mChkLoop flag is cleared while several grid
' cells are written and set again afterwards.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

#Region "Show"
    ''' <summary>
    ''' Fills TxtPersoncode and TxtPersonname from the first Personcode row matching SeekCode. An
    ''' empty code returns before any database work, and no match leaves both boxes unchanged.
    ''' </summary>
    Private Sub ShowPersoncode(ByVal SeekCode As String)
        Dim tDs As DataSet
        Dim tSex, tPass, tSql As String
        Dim tParam As Object

        If SeekCode.Length = 0 Then Exit Sub

        ' A myDatabasetype other than 0, 1 or 2 leaves myConn and myCmd as they were before the
        ' call.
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

        tSql = ""
        tSex = ""
        tPass = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb (type 0) binds parameters by position with "?", while SqlClient and MySQL bind
            ' by the name "@Personcode". The parameter is given that name in every case, so one
            ' code path serves all three.
            tSql = "Select * From Personcode Where Personcode=" & If(myDatabasetype = 0, "?", "@Personcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = tSql
                .Connection = myConn
                ' tParam is declared as Object, so the same statements set properties on a
                ' parameter from any of the three providers through late binding.
                tParam = .CreateParameter()
                tParam.ParameterName = "@Personcode"
                tParam.Value = SeekCode
                .Parameters.Add(tParam)
                mySqldr = .ExecuteReader
            End With

            ' Read moves to the first row and HasRows then reports whether the query returned
            ' anything, so only the first match is used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtPersonname.Text = mySqldr.Item("Personname")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the Stcodecount row for the focused row's Stcode and the item number in
    ''' myFormParameterStrA. It writes Stitem, Stcut and Usecount into the row, then recalculates
    ''' stock quantity, cost and amount.
    ''' </summary>
    Private Sub ShowStcount(ByVal SeekCode As String)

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

        Dim tQuan As Decimal = 0
        Dim tStcode As String
        Dim tRate As Decimal = 0
        Dim tSql As String
        Dim tCostType As String
        Dim tStquan As Decimal
        Dim tParam As Object

        Try
            ' Exiting here still runs the Finally block, which sets mChkLoop back to True.
            If SeekCode.Length = 0 Then Exit Sub
            mChkLoop = False  'ปิดการ LOOP

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            tCostType = ""
            tStquan = 0

            tStcode = GridView.GetFocusedRowCellValue("Stcode")

            tSql = "Select * From Stcodecount Where Stcode =" & If(myDatabasetype = 0, "?", "@Stcode")
            tSql = tSql & " And Stitem =" & If(myDatabasetype = 0, "?", "@Stitem")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = tSql
                .Connection = myConn
                tParam = .CreateParameter()
                tParam.ParameterName = "@Stcode"
                ' A Nothing Stcode from the grid is bound as an empty string.
                tParam.Value = If(tStcode, "")
                .Parameters.Add(tParam)
                tParam = .CreateParameter()
                tParam.ParameterName = "@Stitem"
                ' The item number is taken from myFormParameterStrA, which the count lookup dialog
                ' set. A non-numeric value throws, and the Catch shows the error.
                tParam.Value = CDec(myFormParameterStrA)
                .Parameters.Add(tParam)
                mySqldr = .ExecuteReader
            End With

            '========================================================================================================
            tQuan = GridView.GetFocusedRowCellValue("Quan")

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                ' Stquan is the split factor times the row quantity: for example, Stcut 12 with
                ' Quan 3 gives 36. Stcut also becomes the rate passed to the cost routines. With
                ' no matching row, tStquan and tRate stay 0.
                tStquan = mySqldr.Item("Stcut") * tQuan
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), tStquan)
                tRate = mySqldr.Item("Stcut")
            End If
            mySqldr.Close()
            '========================================================================================================
            tCostType = GridView.GetFocusedRowCellValue("Costtype")
            ' The stock check runs on tStquan before costing. A myCalcStockTotal value of "N"
            ' selects CalcCost, and any other value selects CalcCostStockTotal.
            Call CheckQuanInStock(tStquan)
            If myCalcStockTotal = "N" Then
                Call CalcCost(tStcode, tRate, tCostType)
            Else
                Call CalcCostStockTotal(tStcode, tRate, tCostType)
            End If
            Call CalcAmount()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' mChkLoop is restored on success, on error and on early exit alike.
            mChkLoop = True
        End Try
    End Sub

#End Region

#Region "Button"
    ''' <summary>
    ''' The focused row's SNshow cell picks the dialog: "F" opens the lot dialog, "Y" opens the
    ''' serial-number dialog, and any other value does nothing.
    ''' </summary>
    Private Sub RpSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpSN.ButtonClick
        If GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns.Item("SNshow")) = "F" Then
            Call ShowOpenlot()
        ElseIf GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns.Item("SNshow")) = "Y" Then
            Call ShowSNWindows()
        End If
    End Sub

    Private Sub ShowSNWindows()
        ' Rows with SNtype "N" return at once, and a document number is required before the serial
        ' dialog opens.
        If GridView.GetFocusedRowCellValue("SNtype") = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
            Dim RndInstance As New Frm_sntempopen
            If myFormSize = "ORG" Then RndInstance.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then RndInstance.StartPosition = FormStartPosition.CenterScreen

            RndInstance.TxtDocno.Text = TxtDocno.Text
            RndInstance.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            RndInstance.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            RndInstance.TxtItem.Value = CStr(GridView.GetFocusedRowCellValue("Item"))
            RndInstance.ShowDialog(Me)
            ' A nonblank result from the dialog is written as the row's new quantity and must
            ' parse as a decimal.
            If Trim(myFormParameterStrA).Length > 0 Then
                mChkLoop = False
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                Call CalcAmount()
                mChkLoop = True
            End If
        End If
        ' KeyPreview is turned off on every path that passes the two checks above, whether or not
        ' the dialog was shown.
        KeyPreview = False

    End Sub

    Private Sub ShowOpenlot()
        mChkLoop = False  'ปิดการ LOOP
        Dim tRate As Decimal

        Dim tSenddate As String = TxtDays.DateTime.ToString("dd/MM/yyyy")
        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
            Dim RndInstance As New Frm_openlotnumber
            If myFormSize = "ORG" Then RndInstance.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then RndInstance.StartPosition = FormStartPosition.CenterScreen
            RndInstance.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            RndInstance.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            RndInstance.TxtStcode.ForeColor = Color.Red
            RndInstance.TxtItem.Value = CStr(GridView.GetFocusedRowCellValue("Item"))
            ' The form's name, document number and the mode derived from its caption are passed to
            ' the lot dialog.
            RndInstance.LbSrcdoc.Text = Me.Name
            RndInstance.LbRefdoc.Text = TxtDocno.Text
            RndInstance.LbChkMode.Text = ChkMode(Me.Text)
            RndInstance.ShowDialog(Me)
            ' myFormParameterStrA returns the lot quantity and myFormParameterStrB the total
            ' value. For example, 4 and 10.00 give a rate of 2.50, rounded to two places, with
            ' Quan and Stquan 4 and Sumcost and Amount 10.00. A zero or negative quantity leaves
            ' the row unchanged.
            If CDec(myFormParameterStrA) > 0 Then
                tRate = 0

                If CDec(myFormParameterStrA) > 0 Then tRate = Math.Round(CDec(myFormParameterStrB) / CDec(myFormParameterStrA), 2)
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), tRate)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), CDec(myFormParameterStrB))
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CDec(myFormParameterStrB))
            End If
        End If
        mChkLoop = True  'ยกเลิกปิดการ LOOP
        ' The summary is refreshed and TxtTotalamount is copied from the Amount column total,
        ' whether or not the row changed.
        GridView.UpdateTotalSummary()
        TxtTotalamount.Value = Amount.SummaryItem.SummaryValue
        KeyPreview = False
    End Sub

    Private Sub RpUscount_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpUscount.ButtonClick
        ' The count lookup is not offered for lot rows.
        If GridView.GetFocusedRowCellValue("SNshow") = "F" Then Exit Sub
        Dim RndInstance As New Frm_seekstcount
        ' Unlike the other dialogs, this one is placed at fixed coordinates instead of by
        ' myFormSize.
        RndInstance.Location = New Point(159, 101)
        RndInstance.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        RndInstance.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")

        RndInstance.ShowDialog(Me)
        RndInstance.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ' ShowStcount reads the item number from myFormParameterStrA itself. Stitem is then
            ' written again from the raw string while mChkLoop is cleared.
            Call ShowStcount(myFormParameterStrA)
            mChkLoop = False
            GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myFormParameterStrA)
            mChkLoop = True
        End If
        KeyPreview = False
    End Sub


    Private Sub RpLocationcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLocationcode.ButtonClick
        If GridView.GetFocusedRowCellValue("SNshow") = "F" Then Exit Sub
        ' The location lookup needs a row that is not a lot row and already has a location code.
        If GridView.GetFocusedRowCellValue("Locationcode") = "" Then Exit Sub
        Dim RndInstance As New Frm_seekstlocation
        RndInstance.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        RndInstance.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        RndInstance.TxtUsecount.Text = GridView.GetFocusedRowCellValue("Usecount")
        RndInstance.mStcut = GridView.GetFocusedRowCellValue("Stcut") ' ใช้เช็คจำนวนแบ่ง

        RndInstance.ShowDialog(Me)
        RndInstance.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ' A nonblank location chosen in the dialog is passed on to ShowLocationcode.
            Call ShowLocationcode(myFormParameterStrA)

        End If
        KeyPreview = False
    End Sub

#End Region

End Class
