' Builds the payment-detail grid of this payment form for a chosen supplier code, and handles the
' grid's discount and tax-cost calculator buttons and two total fields. ShowApcode opens a
' connection of the configured database kind and stops if the current document number already has
' a saved header. Otherwise it fills an Appaydetail-shaped table with one row per View_apcard row
' that has Status 'X' and a non-zero Totalcredit, and fills the supplier and phone fields from
' that data. The grid's Remainmoney summary then seeds TxtPaymoney before CalcMoney runs. The
' button handlers pass the focused row's values to Frm_calcreduce and read results back through
' the shared myFormParameterStr fields after the modal dialog closes.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the supplier given by SeekCode into the form; an empty code returns at once without
    ''' touching the connection or any field. All queries share one connection, so each reader is
    ''' closed before the next command or Fill runs on it.
    ''' </summary>
    Private Sub ShowApcode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
        ' myDatabasetype picks the provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL; any other
        ' value leaves myConn and myCmd as they were.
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

        Dim mySQL As String = ""
        Dim Phoneno1 As String = ""
        Dim Phoneno2 As String = ""
        Dim ParamName As String = "@p"
        ' OleDb binds parameters by position with "?" placeholders, so the "@p" name added below
        ' only matters for the SqlClient and MySQL providers.
        If myDatabasetype = 0 Then
            ParamName = "?"
        End If
        Try
            With myConn
                ' Closing first lets the method reuse a connection left open by an earlier call
                ' before its connection string is reset.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            '-------- เช็คว่าเอกสารนี้ได้บันทึกรับชำระ --------
            mySQL = "Select * From Appayhead Where Docno=" & ParamName & " "
            ' The header check is keyed on TxtDocno, not SeekCode, so it asks whether the document
            ' on screen was already saved.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@p", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' A matching Appayhead row means the payment was already recorded, so the grid and
            ' fields are left untouched and nothing below runs.
            If mySqldr.HasRows = True Then
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            '-------- ตารางรายละเอียดการรับชำระ --------
            mySQL = "Select * From Appaydetail Where Docno='BLANK' "
            ' The Docno='BLANK' filter is used to fetch Appaydetail's columns, so that NewRow on
            ' myDs2 matches the detail layout filled in further down.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            Dim myDs2 As New DataSet
            myAdapter.Fill(myDs2, "Appaydetail")

            '-------- ตารางข้อมูลใบแจ้งหนี้ --------
            mySQL = "Select * From View_apcard Where Apcode=" & ParamName & " And Status='X' And Totalcredit <> 0 "
            mySQL += "Order by Days,Times,Refdoc,Podoc "
            ' The invoice rows are ordered by Days, Times, Refdoc and Podoc, and the grid rows
            ' keep that order.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@p", SeekCode)
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "View_Apcard")

            ' The same query runs again as a reader only to take the supplier fields from its
            ' first row; when the supplier has no matching rows, the fields are cleared and mApacc
            ' becomes empty.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@p", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim mAPcode As String = ""
            If mySqldr.HasRows = True Then
                mAPcode = mySqldr.Item("Apcode")
                TxtApcode.Text = mAPcode
                TxtAptitle.Text = mySqldr.Item("Aptitle")
                TxtApname.Text = mySqldr.Item("Apname")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                TxtApemail.Text = mySqldr.Item("Apemail")
                TxtTaxid.Text = mySqldr.Item("Aptaxid")
                TxtBranchcode.Text = mySqldr.Item("Apbranchcode")
                mApacc = mySqldr.Item("Acccode")


            Else
                TxtApcode.Text = ""
                TxtAptitle.Text = ""
                TxtApname.Text = ""
                TxtApaddr1.Text = ""
                TxtApaddr2.Text = ""
                TxtApemail.Text = ""
                TxtAptel.Text = ""
                TxtApfax.Text = ""
                TxtTaxid.Text = ""
                TxtBranchcode.Text = ""
                mApacc = ""
            End If

            mySqldr.Close()
            '-------- อ่านข้อมูลเบอร์โทรจากตาราง Phone ---------
            If mAPcode <> "" Then
                mySQL = "Select * From Apphone Where Apcode=" & ParamName
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@p", mAPcode)
                    mySqldr = .ExecuteReader
                End With
                Phoneno1 = ""
                Phoneno2 = ""
                Dim myX As Integer = 0
                Dim myY As Integer = 0
                ' Phone types other than "4" go to the telephone text and type "4" goes to the fax
                ' text; only the first two of each are kept, each with a leading comma and an
                ' optional "-extension".
                While mySqldr.Read() = True
                    If mySqldr.Item("Apphonetype") <> "4" Then
                        myX = myX + 1
                        If myX < 3 Then
                            Phoneno1 = Phoneno1 & "," + mySqldr.Item("Apphoneno")
                            If mySqldr.Item("Apphoneext").Length <> 0 Then
                                Phoneno1 = Phoneno1 & "-" & mySqldr.Item("Apphoneext")
                            End If
                        End If
                    End If

                    If mySqldr.Item("Apphonetype") = "4" Then
                        myY = myY + 1
                        If myY < 3 Then
                            Phoneno2 = Phoneno2 & "," + mySqldr.Item("Apphoneno")
                            If mySqldr.Item("Apphoneext").Length <> 0 Then
                                Phoneno2 = Phoneno2 & "-" & mySqldr.Item("Apphoneext")
                            End If
                        End If
                    End If
                End While
                mySqldr.Close()
                TxtAptel.Text = "" : TxtApfax.Text = ""
                ' Mid from position 2 drops the leading comma: rows 0211 (no extension) and 0222
                ' with extension 5 build ",0211,0222-5", which is shown as "0211,0222-5".
                If Phoneno1.Length > 0 Then
                    TxtAptel.Text = Mid(Phoneno1, 2, Phoneno1.Length)
                End If
                If Phoneno2.Length > 0 Then
                    TxtApfax.Text = Mid(Phoneno2, 2, Phoneno2.Length)
                    myConn.Close()
                End If
                TxtAptitle.Focus()
            End If

            '------- Load Apcard to Table Appaydetail ----------
            If myDs.Tables("View_Apcard").Rows.Count > 0 Then
                ' Each invoice becomes a detail row that copies its amounts, sets every payment,
                ' discount, tax-cost and net field to zero, and starts Remainmoney at the full
                ' Totalcredit.
                For intRow As Integer = 0 To myDs.Tables("View_Apcard").Rows.Count - 1
                    Dim newRow As DataRow = myDs2.Tables("Appaydetail").NewRow
                    newRow("Item") = myDs.Tables("View_Apcard").Rows(intRow)("Item")
                    newRow("Refdoc") = myDs.Tables("View_Apcard").Rows(intRow)("Refdoc")
                    newRow("Podoc") = myDs.Tables("View_Apcard").Rows(intRow)("Podoc")
                    newRow("Dateline") = myDs.Tables("View_Apcard").Rows(intRow)("Dateline")
                    newRow("Totalmoney") = myDs.Tables("View_Apcard").Rows(intRow)("Totalmoney")
                    newRow("Totalpayment") = myDs.Tables("View_Apcard").Rows(intRow)("Totalpayment")
                    newRow("Totalcredit") = myDs.Tables("View_Apcard").Rows(intRow)("Totalcredit")
                    newRow("Paymoney") = 0.0
                    newRow("Reduceitempercent") = 0.0
                    newRow("Reduceitemmoney") = 0.0
                    newRow("Taxcostpercent") = 0.0
                    newRow("Taxcostmoney") = 0.0
                    newRow("Plusmoney") = 0.0
                    newRow("Netpay") = 0.0
                    newRow("Remainmoney") = myDs.Tables("View_Apcard").Rows(intRow)("Totalcredit")
                    myDs2.Tables("Appaydetail").Rows.Add(newRow)
                Next
            End If
            GridControl.DataSource = myDs2.Tables("Appaydetail")
            ' The total summary is refreshed before it is read, so TxtPaymoney starts at the
            ' Remainmoney column's summary over the rows just added; CalcMoney then recomputes the
            ' totals.
            GridView.UpdateTotalSummary()
            TxtPaymoney.Value = Remainmoney.SummaryItem.SummaryValue
            CalcMoney()

            myConn.Close()
        Catch ex As Exception
            ' Any failure in the queries or field loading shows mErrorMsg followed by the
            ' exception text and closes the connection; fields already set stay as they are.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens Frm_calcreduce for the focused row's item discount, seeding it with the percent when
    ''' that is above zero, otherwise with the money amount; myFormParameterStrC records which of
    ''' the two ("%" or "$") was passed, and TxtAmount gets Totalcredit as the base.
    ''' </summary>
    Private Sub RpReduceitemmoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduceitemmoney.ButtonClick
        Dim mFrm As New Frm_calcreduce
        mFrm.Location = New Point(159, 101)
        If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            mFrm.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else
            mFrm.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Reduceitemmoney"))
            myFormParameterStrC = "$"
        End If
        mFrm.TxtAmount.Value = GridView.GetFocusedRowCellValue("Totalcredit")
        ' ShowDialog blocks until the calculator closes, and the dialog is disposed before its
        ' results are read from the shared fields.
        mFrm.ShowDialog(Me)
        mFrm.Dispose()
        ' A non-empty myFormParameterStrA is taken as a result: it is written to Reduceitemmoney,
        ' and myFormParameterStrB is written to Reduceitempercent, both through CDec.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the discount button, applied to the Taxcostpercent and Taxcostmoney cells of
    ''' the focused row.
    ''' </summary>
    Private Sub RpTaxcostmoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpTaxcostmoney.ButtonClick
        Dim mFrm As New Frm_calcreduce
        mFrm.Location = New Point(159, 101)
        If GridView.GetFocusedRowCellValue("Taxcostpercent") > 0 Then
            mFrm.Calc.Text = GridView.GetFocusedRowCellValue("Taxcostpercent")
            myFormParameterStrC = "%"
        Else
            mFrm.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Taxcostmoney"))
            myFormParameterStrC = "$"
        End If
        mFrm.TxtAmount.Value = GridView.GetFocusedRowCellValue("Totalcredit")
        mFrm.ShowDialog(Me)
        mFrm.Dispose()
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Taxcostmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Taxcostpercent"), CDec(myFormParameterStrB))
        End If
    End Sub

    ''' <summary>
    ''' Bound to TxtTotaltaxcost despite its name, it sets TxtTotalreduceitem to that percent of
    ''' TxtTotalpaymoney, for example 2000 × 3 / 100 = 60, then recalculates.
    ''' </summary>
    Private Sub TxtTotalreducepercent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotaltaxcost.Leave
        TxtTotalreduceitem.Value = TxtTotalpaymoney.Value * TxtTotaltaxcost.Value / 100
        CalcMoney()
    End Sub

    ''' <summary>
    ''' Bound to TxtTotalreduceitem, so leaving it after an amount is typed directly only reruns
    ''' CalcMoney.
    ''' </summary>
    Private Sub TxtTotalreducemoney_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalreduceitem.Leave
        CalcMoney()
    End Sub

End Class
