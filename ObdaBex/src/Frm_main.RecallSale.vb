' Recalls a held sale into the point-of-sale form, taking the first entry of the drop-sale list as
' the document number. It loads the sale header into the form's labels, binds the detail lines to
' the grid and fills each line's serial data. After the load it calls the promotion and tax
' routines and shows the salesperson. The same command and parameter code runs on OleDb, SQL
' Server or MySQL, chosen by myDatabasetype.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    Private Sub RecallSale()
        ' A status text that starts with "N" stops the recall before anything changes, and shows
        ' the connection message.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' A recall setting of "N" turns the feature off without a message.
        If POS_recallsale = "N" Then
            Exit Sub
        End If

        ' A document number already on screen means a sale is open, so nothing is recalled over
        ' it.
        If Trim(LabelDocno.Text).Length > 0 Then
            TxtInputdata.Focus()
            Exit Sub
        End If

        Dim mRecordno As String = ""

        ' The first list entry is always taken: with entries "A" and "B", index 0 is selected and
        ' mRecordno becomes "A".
        If ListDropsale.Items.Count > 0 Then
            ListDropsale.SelectedIndex = 0
            mRecordno = ListDropsale.Text
        End If

        If mRecordno.Length = 0 Then Exit Sub

        ' The entry leaves the list before any database work; an error later in the load puts it
        ' back at the top of the list.
        Dim mRecallItem As Object = ListDropsale.SelectedItem
        ListDropsale.Items.Remove(mRecallItem)

        ' The form is reset before the connection opens, so a failed load leaves it empty rather
        ' than half filled.
        ClearText()
        SetTemp()

        ' Values 0, 1 and 2 give OleDb, SqlClient and MySql objects; any other value keeps the
        ' objects already held.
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

        Dim mySqlstr As String = ""
        Dim myDataset As DataSet

        Dim mDocnoParam As String = "@Docno"
        Dim mItemParam As String = "@Item"
        ' OleDb takes only positional "?" markers, so the names passed to AddRecallParameter do
        ' not matter there; the order in which parameters are added does.
        If myDatabasetype = 0 Then
            mDocnoParam = "?"
            mItemParam = "?"
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'Q1
            mySqlstr = "Select * From Salehead Where " & _
                                  "Docno=" & mDocnoParam & " And " & _
                                  "Salestatus ='X' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                AddRecallParameter(myCmd, "@Docno", mRecordno)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' Only a held sale (Salestatus 'X') is found; if there is none, the labels stay
            ' cleared and the grid is not bound.
            If mySqldr.HasRows = True Then

                LabelDocno.Text = mySqldr("Docno")
                LabelTaxdoc.Text = mySqldr("Taxdoc")
                LabelDays.Text = mySqldr("Days")
                LabelTimes.Text = mySqldr("Times")

                LabelArcode.Text = mySqldr("Arcode")
                LabelArname.Text = mySqldr("Arname")
                LabelArpricetype.Text = mySqldr("Arpricetype")
                LabelArmember.Text = mySqldr("Armember")
                LabelPromotioncode.Text = mySqldr("Promotioncode")

                ShowSaletype(mySqldr("Saletype"))
                ShowTaxtype(mySqldr("Taxtype"))
                LabelPersoncode.Text = mySqldr("Personcode")
                ' The name is left blank here and filled by ShowPersoncode further down when a
                ' code exists.
                LabelPersonname.Text = ""
                LabelTotalamount.Text = Format(mySqldr("Totalamount"), "#,###,###,###.00")
                LabelTotalreducepercent.Text = Format(mySqldr("Totalreducepercent"), "#,###,###,###.00")
                LabelTotalreducemoney.Text = Format(mySqldr("Totalreducemoney"), "#,###,###,###.00")

                ' With this pattern a zero amount formats as ".00". That string converts to zero
                ' in the comparison, so it is rewritten as "0.00".
                If LabelTotalreducemoney.Text = 0D Then LabelTotalreducemoney.Text = "0.00"

                LabelTotalpromotion.Text = Format(mySqldr("Totalpromotion"), "#,###,###,###.00")
                If LabelTotalpromotion.Text = 0D Then LabelTotalpromotion.Text = "0.00"

                LabelTotalall.Text = Format(mySqldr("Totalall"), "#,###,###,###.00")
                LabelTotalallshow.Text = Format(mySqldr("Totalall"), "#,###,###,###.00")

                LabelTotaltrade.Text = Format(mySqldr("Totaltrade"), "#,###,###,###.00")
                LabelTotaltax.Text = Format(mySqldr("Totaltax"), "#,###,###,###.00")
                LabelTotalnovat.Text = Format(mySqldr("Totalnovat"), "#,###,###,###.00")
                If LabelTotaltax.Text = 0D Then LabelTotaltax.Text = "0.00"

                mySqldr.Close()


                'Q2
                mySqlstr = "Select Saledetail.*,Stdes As SN,Locationcode As SNLocation,Item As Stcarditem From Saledetail "
                ' Ordering by Item lines the grid rows up with the item numbers used for the
                ' serial lookup below.
                mySqlstr = mySqlstr & "Where Docno=" & mDocnoParam & " Order By Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySqlstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlstr, myConn)
                End Select
                AddRecallParameter(myAdapter.SelectCommand, "@Docno", mRecordno)

                myDataset = New DataSet
                myAdapter.Fill(myDataset, "Saledetail")

                GridControl.DataSource = myDataset.Tables("Saledetail")

                GridView.MoveFirst()

                ' Each pass works on the focused row, so MoveFirst before the loop and MoveNext at
                ' its end are what step through the rows.
                For x As Integer = 0 To GridView.RowCount - 1
                    ' Rows with SNtype "N" have no serial, so the aliased Stdes, Locationcode and
                    ' Item values are replaced with blanks and zero.
                    If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("SN"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("SNLocation"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcarditem"), 0)

                    Else

                        'Q3
                        mySqlstr = "Select * From SaleSN Where " & _
                                 "Docno=" & mDocnoParam & " And " & _
                                 "Item=" & mItemParam & " "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySqlstr
                            .Connection = myConn
                            .Parameters.Clear()
                            ' Docno must be added before Item, because the OleDb markers are
                            ' filled by position.
                            AddRecallParameter(myCmd, "@Docno", mRecordno)
                            AddRecallParameter(myCmd, "@Item", GridView.GetFocusedRowCellValue("Item"))
                            mySqldr = .ExecuteReader
                        End With

                        mySqldr.Read()

                        ' If no SaleSN row exists, the row keeps the aliased values from the
                        ' detail query.
                        If mySqldr.HasRows = True Then

                            GridView.SetFocusedRowCellValue(GridView.Columns("SN"), mySqldr("SN"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("SNLocation"), mySqldr("SNLocation"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stcarditem"), mySqldr("Stcarditem"))

                        End If
                        mySqldr.Close()

                    End If

                    GridView.MoveNext()
                Next

            End If

            ' Closes the reader also in the case where no header row was found.
            mySqldr.Close()
            myConn.Close()

            ' Runs after the connection is closed, using the grid and labels just loaded.
            CalcPromotion(LabelPromotioncode.Text)
            CalcTax()

            GridView.MoveFirst()

            If Trim(LabelPersoncode.Text).Length > 0 Then
                ShowPersoncode(LabelPersoncode.Text, "Show")
            End If

            TxtInputdata.Focus()

        Catch ex As Exception
            ' The exception text is shown after the error prefix, and the connection is closed so
            ' the next recall can reopen it.
            ListDropsale.Items.Insert(0, mRecallItem)
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
                             MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The parameters are late-bound through Object, so one helper serves the OleDb, SqlClient and
    ''' MySql commands alike. It creates each parameter from the command itself so the provider type
    ''' matches.
    ''' </summary>
    Private Sub AddRecallParameter(ByVal mCommand As Object, ByVal mName As String, ByVal mValue As Object)
        Dim mParameter As Object = mCommand.CreateParameter()
        mParameter.ParameterName = mName
        mParameter.Value = mValue
        mCommand.Parameters.Add(mParameter)
    End Sub

    ''' <summary>
    ''' The toolbar cancel button passes straight to Cancelsale.
    ''' </summary>
    Private Sub ToolsBtnCancelsale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnCancelsale.Click
        Cancelsale()
    End Sub

End Class
