' Provides the document form's line-level dialogs and its document search. The serial and lot
' buttons and the discount button open modal dialogs filled from the focused grid row. Their
' results come back through the shared myFormParameterStr strings and are written into that row.
' The payment button only opens its dialog and reads nothing back. BtnAddItem appends a row with
' default values, numbered one past the last row. SeekDataFHD queries Araddhead for the configured
' database type and binds the result to the search grid, and clicking that grid loads the chosen
' document through ShowAradd.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only once a document number exists. The focused row's SNshow flag picks the path: "F"
    ''' goes to the lot dialog in ShowAraddlot and "Y" to the serial-number dialog. Any other value
    ''' changes nothing in the row, but KeyPreview is still turned off.
    ''' </summary>
    Private Sub RpSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpSN.ButtonClick
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("SNshow")) = "F" Then
            ShowAraddlot()
        ElseIf GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("SNshow")) = "Y" Then
            Dim myFrm As New Frm_sntemparadd
            If myFormSize = "ORG" Then
                myFrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myFrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myFrm.TxtDocno.Text = TxtDocno.Text
            myFrm.TxtStcode.Text = CStr(GridView.GetFocusedRowCellValue("Stcode"))
            myFrm.TxtStdes.Text = CStr(GridView.GetFocusedRowCellValue("Stdes"))
            myFrm.TxtItem.Value = CDec(CStr(GridView.GetFocusedRowCellValue("Item")))
            myFrm.ShowDialog(Me)
            ' The serial dialog returns the new quantity in myFormParameterStrA. An empty or
            ' negative result leaves the row unchanged. A positive value only replaces Quan, while
            ' zero also clears Amount and recalculates tax through CalcTax.
            If Trim(myFormParameterStrA).Length > 0 Then
                If CDec(myFormParameterStrA) > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                ElseIf CDec(myFormParameterStrA) = 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                    CalcTax()
                End If
            End If
        End If
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Opens the lot-number dialog only for rows whose SNtype is "F". It passes the item identity
    ''' along with this form's Name, document number, price type, Arcode and the ChkMode result.
    ''' </summary>
    Private Sub ShowAraddlot()

        Dim myDate As Date = TxtDays.DateTime
        Dim mydate2 As String
        mydate2 = myDate.ToString("dd/MM/yyyy")
        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
            Dim myFrm As New Frm_araddlotnumber
            If myFormSize = "ORG" Then
                myFrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myFrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myFrm.TxtStcode.Text = CStr(GridView.GetFocusedRowCellValue("Stcode"))
            myFrm.TxtStdes.Text = CStr(GridView.GetFocusedRowCellValue("Stdes"))
            myFrm.TxtStcode.ForeColor = Color.Red
            myFrm.TxtItem.Value = CDec(CStr(GridView.GetFocusedRowCellValue("Item")))
            myFrm.LbSrcdoc.Text = Name
            myFrm.LbRefdoc.Text = TxtDocno.Text
            myFrm.LbPricetype.Text = ComboArpricetype.Text
            myFrm.LbArcode.Text = TxtArcode.Text
            myFrm.LbChkMode.Text = ChkMode(Text)
            myFrm.ShowDialog(Me)
            ' The dialog answers through shared strings: StrA is the quantity, StrB the line
            ' amount, StrC the item discount money, StrD the price total and StrE the cost total.
            ' A quantity of zero or less leaves the row untouched, so nothing below divides by
            ' zero.
            If CDec(myFormParameterStrA) > 0 Then
                Dim mySumprice As Decimal = 0
                If CDec(myFormParameterStrA) > 0 Then
                    ' Unit price is the dialog's gross total (StrD) divided by its quantity (StrA),
                    ' rounded to 2 places: 100 over 3 gives 33.33.
                    mySumprice = Math.Round(CDec(myFormParameterStrD) / CDec(myFormParameterStrA), 2)
                End If
                Dim mySumcost As Decimal = 0
                If CDec(myFormParameterStrA) > 0 Then
                    ' Unit cost follows the same rule from StrE: a cost total of 10 over 4 pieces
                    ' gives 2.5.
                    mySumcost = Math.Round(CDec(myFormParameterStrE) / CDec(myFormParameterStrA), 2)
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySumprice)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), mySumcost)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), CDec(myFormParameterStrD))
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), CDec(myFormParameterStrE))
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrC))
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CDec(myFormParameterStrB))
            End If

        End If
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Appends a line numbered one past the last row's Item, so a last Item of 4 gives 5. If that
    ''' read yields Nothing, CInt gives 0 and numbering starts at 1. mChkLoop stays False for the
    ''' whole build.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        Dim mCount As Integer
        GridView.MoveLast()
        mCount = CInt(GridView.GetFocusedRowCellValue("Item"))
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mCount + 1)
        ' With SNtype "N" and an empty SNshow, the new row opens neither the serial nor the lot
        ' dialog. Its quantities, prices and discounts start at zero, and VAT calculation starts
        ' on.
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "-")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Oldquan"), 1.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Oldsumprice"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Freestatus"), "N")
        GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("Freelink"), 0)
        ' The second AddNewRow moves focus off the filled row, and the blank row it creates is
        ' deleted at once. Only the filled row remains.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub
    ''' <summary>
    ''' Opens the payment dialog only when a document number exists, the first sale type is selected
    ''' and TxtNewall is nonzero. The dialog gets that total as the amount remaining and runs in Add
    ''' or Edit mode depending on ChkMode.
    ''' </summary>
    Private Sub BtnAddMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMoney.Click
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not ComboSaletype.SelectedIndex = 0 Then
            Exit Sub
        End If
        If TxtNewall.Value = 0 Then
            Exit Sub
        End If
        Dim myfrm As New Frm_cashmoney
        myfrm.TxtDocno.Text = TxtDocno.Text
        myfrm.TxtForname.Text = Name
        myfrm.TxtDays.DateTime = TxtDays.DateTime
        myfrm.TxtTotalremain.Value = TxtNewall.Value
        If ChkMode(Text) = "A" Then
            myfrm.LbMode.Text = "Add"
        Else
            myfrm.LbMode.Text = "Edit"
        End If
        myfrm.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Works out the discount for the focused row. An existing percent takes precedence: the
    ''' percent is prefilled and StrC is set to "%", otherwise the money discount is prefilled with
    ''' "$". The base amount is Price times Quan, so 50 × 3 gives 150.
    ''' </summary>
    Private Sub RpReduceitemmoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduceitemmoney.ButtonClick
        Dim myfrm As New Frm_calcreduce
        myfrm.Location = New Point(159, 101)
        If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            myfrm.Calc.Text = CStr(GridView.GetFocusedRowCellValue("Reduceitempercent"))
            myFormParameterStrC = "%"
        Else
            myfrm.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Reduceitemmoney"))
            myFormParameterStrC = "$"
        End If
        myfrm.TxtAmount.Value = CDec(GridView.GetFocusedRowCellValue("Price") * GridView.GetFocusedRowCellValue("Quan"))
        myfrm.ShowDialog(Me)
        myfrm.Dispose()
        ' The calculator returns the money discount in StrA and the percent in StrB. An empty StrA
        ' leaves both columns as they were.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
        End If
    End Sub
    Private Sub BtnSeekaradd_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekaradd.Click
        SeekDataFHD()
    End Sub
    ''' <summary>
    ''' Builds a new connection of the configured kind from myStrConn: 0 is OleDb, 1 is SQL Server
    ''' and 2 is MySQL. It then fills the search grid with Araddhead rows ordered by day, then
    ''' document number. Any error is shown after mErrorMsg and closes the connection, and the wait
    ''' cursor is reset in every case.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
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
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '========================================================
            Dim mySeekByText As Boolean = False
            ' Wraps the search text for a contains match, so "IV01" becomes "%IV01%".
            Dim mySeekText As String = "%" & TxtSeekaradd.Text & "%"
            mySql = "Select * From Araddhead Where Docno <> '' "
            ' Blank or whitespace-only text switches to the date range from TxtBeginday to
            ' TxtEndday, formatted by SeekDate. Otherwise the dates are ignored and the text is
            ' matched against Docno or Arname.
            If Trim(TxtSeekaradd.Text) = "" Then
                mySql &= " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                mySeekByText = True
                If myDatabasetype = 0 Then
                    ' OleDb binds ? placeholders by position, so the parameter names added below
                    ' do not matter there. Both placeholders receive the same text.
                    mySql &= " And (Docno Like ? or Arname Like ?)"
                Else
                    mySql &= " And (Docno Like @Seek1 or Arname Like @Seek2)"
                End If
            End If
            mySql &= " Order by Days,Docno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    Dim myOleDbCmd As New OleDbCommand(mySql, CType(myConn, OleDbConnection))
                    If mySeekByText Then
                        myOleDbCmd.Parameters.AddWithValue("@Seek1", mySeekText)
                        myOleDbCmd.Parameters.AddWithValue("@Seek2", mySeekText)
                    End If
                    myAdapter.SelectCommand = myOleDbCmd
                Case 1
                    myAdapter = New SqlDataAdapter
                    Dim mySqlCmd As New SqlCommand(mySql, CType(myConn, SqlConnection))
                    If mySeekByText Then
                        mySqlCmd.Parameters.AddWithValue("@Seek1", mySeekText)
                        mySqlCmd.Parameters.AddWithValue("@Seek2", mySeekText)
                    End If
                    myAdapter.SelectCommand = mySqlCmd
                Case 2
                    myAdapter = New MySqlDataAdapter
                    Dim myMySqlCmd As New MySqlCommand(mySql, CType(myConn, MySqlConnection))
                    If mySeekByText Then
                        myMySqlCmd.Parameters.AddWithValue("@Seek1", mySeekText)
                        myMySqlCmd.Parameters.AddWithValue("@Seek2", mySeekText)
                    End If
                    myAdapter.SelectCommand = myMySqlCmd
            End Select
            ' A new dataset for each search replaces whatever result the grid showed before.
            Dim myDataSet As New DataSet
            myAdapter.Fill(myDataSet, "Araddhead")
            GridControlSeekaradd.DataSource = myDataSet.Tables("Araddhead")
            '========================================================
            myConn.Close()
        Catch myExp As Exception
            MessageBox.Show(mErrorMsg & myExp.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' With the box empty, the next search falls back to the date range.
        TxtSeekaradd.Text = ""
    End Sub

    Private Sub GridViewSeekaradd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewSeekaradd.Click
        ' Does nothing on an empty result grid. Otherwise the focused result's Docno becomes this
        ' form's document number before ShowAradd loads it.
        If GridViewSeekaradd.RowCount > 0 Then
            TxtDocno.Text = CStr(GridViewSeekaradd.GetFocusedRowCellValue("Docno"))
            ShowAradd(TxtDocno.Text)
        End If
    End Sub
End Class
