' Drives the line-item buttons, the cash and search panels and the document lookup of the
' Frm_arreduce form. Child dialogs are opened modally and pass results back through the shared
' myFormParameterStrA to StrE strings. Those strings are read only after ShowDialog returns, and
' they are written straight into the focused GridView row. The search runs on whichever ADO.NET
' provider myDatabasetype selects, using the shared myConn and myAdapter fields. Clicking a result
' loads that document through ShowArreduce.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    Private Sub RpSN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpSN.ButtonClick
        ' A document number is required first; an empty or all-blank TxtDocno only shows the
        ' warning, and no dialog opens.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' The focused row's SNtype picks the path: "Y" opens the serial dialog and "F" opens
            ' the lot picker. Any other value, such as the "N" that BtnAddItem sets, opens
            ' nothing.
            If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                Dim myFrm As New Frm_sntemparreduce
                If myFormSize = "ORG" Then
                    myFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myFrm.StartPosition = FormStartPosition.CenterScreen
                End If
                ' The serial dialog gets the sale document number from TxtSaledoc, not this form's
                ' TxtDocno.
                myFrm.TxtDocno.Text = TxtSaledoc.Text
                myFrm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
                myFrm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
                myFrm.TxtItem.Value = CStr(GridView.GetFocusedRowCellValue("Item"))
                myFrm.ShowDialog(Me)
                ' The dialog leaves the chosen quantity as text in myFormParameterStrA; a blank
                ' value leaves Quan unchanged.
                If Trim(myFormParameterStrA).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                End If
            ElseIf GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                ShowSalelot()
            End If

            ' KeyPreview is turned off on every path that passes the document-number check,
            ' whether or not a dialog opened.
            Me.KeyPreview = False
        End If
    End Sub
    Private Sub ShowSalelot()
        Dim mDayedit As String = TxtDays.DateTime.ToString("dd/MM/yyyy")
        Dim mCost As Decimal, mSaleprice As Decimal
        ' This repeats the caller's SNtype check, so the method changes nothing for rows that are
        ' not lot rows.
        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
            Dim myFrm As New Frm_arreducelotnumber
            If myFormSize = "ORG" Then
                myFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myFrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myFrm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            myFrm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            myFrm.TxtStcode.ForeColor = Color.Red
            myFrm.TxtItem.Value = CStr(GridView.GetFocusedRowCellValue("Item"))
            myFrm.LbSaledoc.Text = TxtSaledoc.Text
            myFrm.LbRefdoc.Text = TxtDocno.Text
            ' ChkMode derives the mode from the form's caption; elsewhere in this form "A" is read
            ' as Add mode.
            myFrm.LbChkMode.Text = ChkMode(Me.Text)
            myFrm.ShowDialog(Me)
            ' The lot dialog returns text values: A is the quantity, B the amount, C the item
            ' reduction money, D the gross sale total and E the total cost. A quantity of zero or
            ' less leaves the row untouched.
            If CDec(myFormParameterStrA) > 0 Then
                mSaleprice = Nothing
                ' Unit price is the gross total (StrD) over the quantity, rounded to 2 places. For
                ' example, 250 / 3 = 83.33, so Price times Quan need not equal Sumprice exactly.
                If CDec(myFormParameterStrA) > 0 Then
                    mSaleprice = Math.Round(CDec(myFormParameterStrD) / CDec(myFormParameterStrA), 2)
                End If
                mCost = Nothing
                ' Unit cost uses the same rounding as price: for example, E = 100 and A = 3 give
                ' 33.33.
                If CDec(myFormParameterStrA) > 0 Then mCost = Math.Round(CDec(myFormParameterStrE) / CDec(myFormParameterStrA), 2)
                ' Sumprice and Sumcost are copied from the dialog rather than recomputed from the
                ' rounded unit values, so the totals stay exact.
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mSaleprice)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), mCost)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), CDec(myFormParameterStrD))
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), CDec(myFormParameterStrE))
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrC))
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CDec(myFormParameterStrB))
            End If
        End If

        Me.KeyPreview = False
    End Sub
    Private Sub RpReduceitemmoney_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduceitemmoney.ButtonClick
        Dim myFrm As New Frm_calcreduce
        ' This dialog always opens at a fixed point, whatever myFormSize is.
        myFrm.Location = New System.Drawing.Point(159, 101)
        ' A positive percentage takes precedence and is sent with the "%" flag; otherwise the
        ' money value is sent with "$". Here myFormParameterStrC is an input to the child dialog,
        ' while ShowSalelot reads it as an output.
        If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            myFrm.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else
            myFrm.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Reduceitemmoney"))
            myFormParameterStrC = "$"
        End If
        ' The base amount uses Oldquan, not the current Quan; for example, Price 50 × Oldquan 4
        ' gives 200.
        myFrm.TxtAmount.Value = GridView.GetFocusedRowCellValue("Price") * GridView.GetFocusedRowCellValue("Oldquan")
        myFrm.ShowDialog(Me)
        myFrm.Dispose()
        ' The calculator returns the money value in A and the percentage in B. A blank A leaves
        ' both cells as they were.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
        End If

        Me.KeyPreview = False
    End Sub
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        ' mChkLoop stays False while the new row is filled in and is set back to True at the end.
        mChkLoop = False
        GridView.MoveLast()
        ' The new item number is the last row's Item plus one; for example, a last Item of 7 gives
        ' 8.
        Dim mItem As Integer = CInt(GridView.GetFocusedRowCellValue("Item"))
        GridView.AddNewRow()

        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mItem + 1)
        ' Defaults: a "-" placeholder stock code, SNtype "N" so the serial button does nothing,
        ' Oldquan and Quan of 1, and every money field at zero.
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
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1.0)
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
        GridView.SetFocusedRowCellValue(GridView.Columns("Freelink"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")

        ' Starting a second new row ends the one just filled in. Deleting the focused row, which
        ' is that second one, then leaves only the first.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    Private Sub BtnAddMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMoney.Click
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Cash entry is offered only for sale type index 0 and a non-zero TxtNewall; otherwise
            ' the method returns silently.
            If ComboSaletype.SelectedIndex <> 0 Then Exit Sub
            If TxtNewall.Value = 0 Then Exit Sub
            Dim myFrm As New Frm_cashmoney
            myFrm.TxtDocno.Text = TxtDocno.Text
            ' The cash dialog gets this form's Name and the date and remaining total, so it can
            ' tell which form called it.
            myFrm.TxtForname.Text = Me.Name
            myFrm.TxtDays.DateTime = TxtDays.DateTime
            myFrm.TxtTotalremain.Value = TxtNewall.Value
            ' Mode "A" shows as Add; every other mode shows as Edit.
            If ChkMode(Me.Text) = "A" Then
                myFrm.LbMode.Text = "Add"
            Else
                myFrm.LbMode.Text = "Edit"
            End If
            myFrm.ShowDialog(Me)
        End If
    End Sub

    Private Sub BtnSeekarreduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekarreduce.Click
        SeekDataFHD()
    End Sub
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
        ' The shared myConn and myCmd are replaced per provider: 0 is OleDb, 1 is SqlClient and 2
        ' is MySQL. Any other value keeps the previous objects.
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

        Dim MyAdap As DataSet
        Dim mySql As String = ""
        Dim mSeekByText As Boolean = False
        ' The search text is wrapped for a substring LIKE; for example, "AB" becomes "%AB%".
        Dim mSeekText As String = "%" & TxtSeekarreduce.Text & "%"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The always-true Docno <> '' condition lets the later filters be appended with " And
            ' ".
            mySql = "Select * From Arreducehead Where Docno <> '' "
            ' Blank search text filters by the date range; otherwise only Docno or Arname is
            ' matched, and the dates are ignored.
            If Trim(TxtSeekarreduce.Text) = "" Then
                mySql += " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                mSeekByText = True
                If myDatabasetype = 0 Then
                    ' OleDb binds "?" markers by position, so the pattern is added twice.
                    ' SqlClient and MySQL bind the named @Seek once for both uses.
                    mySql += " And (Docno Like ?" & " or Arname Like ?)"
                Else
                    mySql += " And (Docno Like @Seek" & " or Arname Like @Seek)"
                End If
            End If

            mySql += " Order by Days,Docno "

            Select Case myDatabasetype
                Case 0
                    Dim mOleCmd As New OleDbCommand(mySql, CType(myConn, OleDbConnection))
                    If mSeekByText Then
                        mOleCmd.Parameters.AddWithValue("@Seek1", mSeekText)
                        mOleCmd.Parameters.AddWithValue("@Seek2", mSeekText)
                    End If
                    myAdapter = New OleDbDataAdapter With {.SelectCommand = mOleCmd}
                Case 1
                    Dim mSqlCmd As New SqlCommand(mySql, CType(myConn, SqlConnection))
                    If mSeekByText Then mSqlCmd.Parameters.AddWithValue("@Seek", mSeekText)
                    myAdapter = New SqlDataAdapter With {.SelectCommand = mSqlCmd}
                Case 2
                    Dim mMySqlCmd As New MySqlCommand(mySql, CType(myConn, MySqlConnection))
                    If mSeekByText Then mMySqlCmd.Parameters.AddWithValue("@Seek", mSeekText)
                    myAdapter = New MySqlDataAdapter With {.SelectCommand = mMySqlCmd}
            End Select
            MyAdap = New DataSet
            ' The grid binds to the table named Arreducehead inside a new DataSet, so each search
            ' replaces the previous result.
            myAdapter.Fill(MyAdap, "Arreducehead")
            GridControlSeekarreduce.DataSource = MyAdap.Tables("Arreducehead")
            myConn.Close()
        Catch ex As Exception
            ' On failure the message is shown and the connection closed; the grid keeps its
            ' earlier data source.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' The wait cursor is reset in Finally, so it is restored on both success and error.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' This only clears the text; the search is not run again until BtnSeekarreduce is clicked.
        TxtSeekarreduce.Text = ""
    End Sub

    Private Sub GridViewSeekarreduce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekarreduce.Click
        ' When rows exist, the focused row's Docno is put in TxtDocno and loaded; a click on an
        ' empty grid does nothing.
        If GridViewSeekarreduce.RowCount > 0 Then
            TxtDocno.Text = GridViewSeekarreduce.GetFocusedRowCellValue("Docno")
            ShowArreduce(TxtDocno.Text)
        End If
    End Sub
End Class
