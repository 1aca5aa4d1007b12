' Looks up receivables invoices and payment documents for the payment form, against an OLE DB, SQL
' Server or MySQL database chosen by myDatabasetype. Each lookup builds a fresh connection and
' command of the matching provider, opens it with myStrConn and closes it on success or error.
' ShowRefarinvoice refuses an invoice already referenced by a payment header; otherwise it loads
' the invoice lines into the grid with zeroed payment columns and recalculates totals. SeekDataFHD
' fills the search grid, and clicking a row there hands its Docno to ShowArpay.
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts
Imports System.Data.OleDb
Imports System
Imports System.Data.SqlClient
Imports System.Math
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Export

Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form

    Private Function SeekParam(ByVal Index As Integer) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@p" & Index
    End Function

    ''' <summary>
    ''' An empty code only clears mAracc and returns before any database work.
    ''' </summary>
    Private Sub ShowRefarinvoice(ByVal SeekCode As String)
        Dim SeekConnect As String
        Dim SeekText As String
        Dim SeekDs As DataSet
        Dim I As Integer
        Dim SelectText As String

        mAracc = ""
        If SeekCode.Length = 0 Then
            Exit Sub
        End If

        ' Each call replaces the shared myConn and myCmd with objects of the active provider, so
        ' later code in this form uses whichever provider was last chosen here.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        SeekText = ""
        SeekConnect = ""
        SelectText = ""
        Try
            With myConn
                '-----------------------
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Guards against a second payment for the same invoice: any Arpayhead row whose
            ' Refarinvoice equals SeekCode stops the load.
            SeekText = "Select * From Arpayhead Where Refarinvoice=" & SeekParam(1) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SeekText
                .Connection = myConn
                .Parameters.AddWithValue(SeekParam(1), SeekCode)
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()

            ' HasRows reports whether the result has rows regardless of the Read call above, so a
            ' match shows mDupMsg1 and leaves the grid and text boxes unchanged.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If

            ' The reader must be closed before the adapter below runs a second command on the same
            ' open connection.
            mySqldr.Close()
            '-----------------------
            SeekText = "Select View_arinvoice.*,Totalall As Paymoney,Totalall As Reduceitempercent,Totalall As Reduceitemmoney, "
            SeekText = SeekText & " Totalall As Taxcostpercent,Totalall As Taxcostmoney,Totalall As Plusmoney,Totalall As Receivemoney,Totalall As Remainmoney "
            SeekText = SeekText & " From View_arinvoice Where Docno=" & SeekParam(1) & "  "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(SeekText, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SeekText, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(SeekText, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue(SeekParam(1), SeekCode)
            SeekDs = New DataSet
            myAdapter.Fill(SeekDs, "View_arinvoice")

            ' Header fields come from the first row only. Every row of one Docno is assumed to
            ' share the same customer data.
            If SeekDs.Tables("View_arinvoice").Rows.Count > 0 Then
                TxtRefarinvoice.Text = SeekDs.Tables("View_arinvoice").Rows(0)("Docno")
                TxtArcode.Text = SeekDs.Tables("View_arinvoice").Rows(0)("Arcode")
                TxtArtitle.Text = SeekDs.Tables("View_arinvoice").Rows(0)("Artitle")
                TxtArname.Text = SeekDs.Tables("View_arinvoice").Rows(0)("Arname")
                TxtAraddr1.Text = SeekDs.Tables("View_arinvoice").Rows(0)("Araddr1")
                TxtAraddr2.Text = SeekDs.Tables("View_arinvoice").Rows(0)("Araddr2")
                TxtAremail.Text = SeekDs.Tables("View_arinvoice").Rows(0)("Aremail")
                TxtArtel.Text = SeekDs.Tables("View_arinvoice").Rows(0)("Artel")
                TxtArfax.Text = SeekDs.Tables("View_arinvoice").Rows(0)("Arfax")
                TxtTaxid.Text = SeekDs.Tables("View_arinvoice").Rows(0)("Artaxid")
                TxtBranchcode.Text = SeekDs.Tables("View_arinvoice").Rows(0)("Arbranchcode")

                ' Starts each line with nothing paid, no discount, tax or extra charge, and the
                ' full Totalcredit still outstanding. For example, a line with Totalcredit 1500
                ' gets Paymoney 0 and Remainmoney 1500.
                For I = 0 To SeekDs.Tables("View_arinvoice").Rows.Count - 1
                    SeekDs.Tables("View_arinvoice").Rows(I)("Paymoney") = 0.0
                    SeekDs.Tables("View_arinvoice").Rows(I)("Reduceitempercent") = 0.0
                    SeekDs.Tables("View_arinvoice").Rows(I)("Reduceitemmoney") = 0.0
                    SeekDs.Tables("View_arinvoice").Rows(I)("Taxcostpercent") = 0.0
                    SeekDs.Tables("View_arinvoice").Rows(I)("Taxcostmoney") = 0.0
                    SeekDs.Tables("View_arinvoice").Rows(I)("Plusmoney") = 0.0
                    SeekDs.Tables("View_arinvoice").Rows(I)("Receivemoney") = 0.0
                    SeekDs.Tables("View_arinvoice").Rows(I)("Remainmoney") = SeekDs.Tables("View_arinvoice").Rows(I)("Totalcredit")
                Next

                GridControl.DataSource = SeekDs.Tables("View_arinvoice")

                ' CalcMoney runs only after the grid is bound, so it sees the reset columns.
                CalcMoney()
            Else
                ' No matching invoice clears the form through ClearText instead of showing an
                ' empty grid.
                ClearText()
            End If
            ' The summary must be refreshed before it is read, or TxtPaymoney would take the value
            ' left from the previous grid contents.
            Me.GridView.UpdateTotalSummary()

            ' Proposes the whole outstanding amount as the payment, taken from the Remainmoney
            ' column summary.
            Me.TxtPaymoney.Value = Me.Remainmoney.SummaryItem.SummaryValue

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub BtnSeekarpay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekarpay.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Shows the wait cursor until the Finally block restores it, including when the query fails.
    ''' </summary>
    Private Sub SeekDataFHD()
        Dim SeekText As String
        Dim SeekDs As DataSet

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        SeekText = ""
        Try
            With myConn
                '-----------------------
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            '--------------------
            SeekText = "Select * From Arpayhead Where Docno <> '' "
            ' A blank search box filters by the begin and end dates. Otherwise the date range is
            ' ignored and the text is matched anywhere in Docno or Arname.
            If Trim(Me.TxtSeekarpay.Text) = "" Then
                SeekText = SeekText & " And Days Between " & SeekDate(Me.TxtBeginday.DateTime) & " And " & SeekDate(Me.TxtEndday.DateTime) & " "
            Else
                ' Two separate parameters are used because positional "?" markers each need their
                ' own bound value, even though both values are the same.
                SeekText = SeekText & " And (Docno Like " & SeekParam(1) & " or Arname Like " & SeekParam(2) & ")"
            End If
            SeekText = SeekText & " Order by Days,Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(SeekText, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SeekText, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(SeekText, myConn)
            End Select
            ' Parameters are added only in the text-search case, matching the placeholders in the
            ' SQL built above. Typing "INV" binds "%INV%" to both. The blank test trims the text,
            ' but the bound value keeps its spaces.
            If Trim(Me.TxtSeekarpay.Text) <> "" Then
                myAdapter.SelectCommand.Parameters.AddWithValue(SeekParam(1), "%" & Me.TxtSeekarpay.Text & "%")
                myAdapter.SelectCommand.Parameters.AddWithValue(SeekParam(2), "%" & Me.TxtSeekarpay.Text & "%")
            End If
            SeekDs = New DataSet
            myAdapter.Fill(SeekDs, "Arpayhead")

            ' Results are sorted by Days and then Docno.
            GridControlSeekarpay.DataSource = SeekDs.Tables("Arpayhead")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' Only empties the search box; the grid keeps its rows until the next search.
        Me.TxtSeekarpay.Text = ""
    End Sub
    Private Sub GridViewSeekarpay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekarpay.Click
        ' An empty grid is skipped, so ShowArpay is never called without a focused row.
        If GridViewSeekarpay.RowCount > 0 Then
            Me.TxtDocno.Text = GridViewSeekarpay.GetFocusedRowCellValue("Docno")
            ShowArpay(Me.TxtDocno.Text)
        End If
    End Sub
End Class
