' Computes stock-card totals for one item and shows them in labels: remaining quantity, remaining
' value and cost per unit. SetStcardFIFO loads the card rows for the chosen day range into the
' grid. It then sums the movements between the processing date and the day before the range into a
' carried balance, and passes those sums to CalcRemainFIFO. CalcRemain and CalcRemainFIFO both
' read the grid's footer summaries and the opening-balance labels, and write their results back as
' label text, so the labels carry state from one step to the next. The remaining handlers load or
' clear the picture, or switch the form to add mode.
Imports System.IO

Partial Public Class Frm_stcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Average-cost calculation: the unit cost is all incoming value divided by all incoming
    ''' quantity, counting the caller's pre-range sums, the opening balance labels and the grid's
    ''' in-range totals. For example, with nothing before the range, an opening 10 units worth 100,
    ''' and 5 units worth 80 in the grid: (0+100+80)/(0+10+5) = 12.00.
    ''' </summary>
    Private Sub CalcRemain(ByVal mInstockbyDay As Decimal, ByVal mCostbyDay As Decimal)
        Dim mCostbyNewTotal As Decimal, mAmount As Decimal
        Dim mTotalInstock As Decimal, mTotalInsumcost As Decimal
        Dim mTotalOutstock As Decimal, mTotalOutsumcost As Decimal
        Try
            ' Exit Sub inside Try still runs Finally, so mChkLoop ends True on this path too.
            If GridView.RowCount = 0 Then Exit Sub
            ' mChkLoop stays False during the calculation and Finally sets it back to True on
            ' every path, including errors.
            mChkLoop = False
            mAmount = 0
            ' The footer summaries are refreshed first so that SummaryValue matches the rows now
            ' bound to the card grid.
            GridViewStcard.UpdateTotalSummary()
            mTotalInstock = Instock.SummaryItem.SummaryValue
            mTotalInsumcost = 0
            mTotalInsumcost = Insumcost.SummaryItem.SummaryValue
            mTotalOutstock = Outstock.SummaryItem.SummaryValue
            mTotalOutsumcost = 0
            mTotalOutsumcost = Outsumcost.SummaryItem.SummaryValue

            ' Zero is written as a literal because the format "#,###,###.00" would render it as
            ' ".00".
            If mTotalInstock <> 0 Then
                LbTotalinstockdata.Text = Format(mTotalInstock, "#,###,###.00")
            Else
                LbTotalinstockdata.Text = "0.00"
            End If

            If mTotalOutstock <> 0 Then
                LbTotaloutstockdata.Text = Format(mTotalOutstock, "#,###,###.00")
            Else
                LbTotaloutstockdata.Text = "0.00"
            End If

            mCostbyNewTotal = 0
            ' This guard avoids dividing by zero, so the cost stays 0. CDec on label text throws
            ' if a label is not numeric, and control then goes to Catch.
            If mInstockbyDay + CDec(LbStremaindata.Text) + mTotalInstock <> 0 Then
                ' Formatting to text and assigning it back to a Decimal rounds the cost to two
                ' decimals.
                mCostbyNewTotal = Format((mCostbyDay + CDec(LbStremainsumcostdata.Text) + mTotalInsumcost) / (mInstockbyDay + CDec(LbStremaindata.Text) + mTotalInstock), "#,###,###.00")
            End If

            ' The first character of the cost type decides: "1" uses the standard cost, "3" forces
            ' zero, and any other value keeps the average.
            If Mid(ComboCosttype.Text, 1, 1) = "1" Then
                mCostbyNewTotal = TxtStdcost.Value
            ElseIf Mid(ComboCosttype.Text, 1, 1) = "3" Then
                mCostbyNewTotal = 0
            End If

            If mCostbyNewTotal <> 0 Then
                LbStcostbyunitdata.Text = Format(mCostbyNewTotal, "#,###,###.00")
            Else
                LbStcostbyunitdata.Text = "0.00"
            End If

            Dim mRemain As Decimal = 0
            Dim mRemainSumcost As Decimal = 0
            ' Remaining = opening + carried balance + in-range in - in-range out, e.g. 10 + 0 + 5
            ' - 3 = 12. The value is then 12 * 12.00 = 144.
            mRemain = CDec(LbStremaindata.Text) + CDec(LbRemaindata.Text) + mTotalInstock - mTotalOutstock
            mRemainSumcost = mRemain * mCostbyNewTotal

            If mRemain <> 0 Then
                LbTotalremaindata.Text = Format(mRemain, "#,###,###.00")
            Else
                LbTotalremaindata.Text = "0.00"
            End If

            If mRemainSumcost <> 0 Then
                LbTotalalldata.Text = Format(mRemainSumcost, "#,###,###.00")
            Else
                LbTotalalldata.Text = "0.00"
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs only for cost types starting with "4". It loads the in-range rows, then computes the
    ''' pre-range sums and passes them to CalcRemainFIFO.
    ''' </summary>
    Private Sub SetStcardFIFO(ByVal SeekCode As String)
        Dim myDs As DataSet
        Dim mySqlStr As String
        Dim mDateseek As Date
        Dim mInstock As Decimal, mInsumcost As Decimal
        Dim mOutstock As Decimal, mOutsumcost As Decimal
        Dim mDateyesterday As Date
        Dim mParamCode As String, mParamLocation As String
        Dim mLocationcode As String = ""

        If Mid(ComboCosttype.Text, 1, 1) <> "4" Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        ' OleDb (type 0) uses positional "?" placeholders, so the parameters must be added in the
        ' same order as they appear in the SQL: code first, then location.
        mParamCode = "@Stcode"
        mParamLocation = "@Locationcode"
        If myDatabasetype = 0 Then
            mParamCode = "?"
            mParamLocation = "?"
        End If

        mySqlStr = ""
        ' The date bounds are inserted into the text by SeekDate; only the code and location are
        ' passed as parameters.
        mySqlStr = "Select * From Stcard Where Stcode=" & mParamCode & " "
        mySqlStr = mySqlStr & " And Days Between " & SeekDate(TxtBeginday.DateTime) _
                    & " And " & SeekDate(TxtEndday.DateTime) & " "
        ' Index 0 of the location list means all locations, so no location filter is added.
        If ComboLocationSeek.SelectedIndex <> 0 Then
            mLocationcode = GetLocationcodeCard()
            mySqlStr = mySqlStr & " And Locationcode =" & mParamLocation & " "
        End If
        ' The ordering puts movements in day, time and series order.
        mySqlStr = mySqlStr & " Order By Days,Times,Inseries,Outseries"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySqlStr, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue(mParamCode, SeekCode)
            If ComboLocationSeek.SelectedIndex <> 0 Then
                myAdapter.SelectCommand.Parameters.AddWithValue(mParamLocation, mLocationcode)
            End If

            myDs = New DataSet
            myAdapter.Fill(myDs, "Stcard")
            GridControlStcard.DataSource = myDs.Tables("Stcard")

            ' mDateyesterday is the day after the processing date, and mDateseek is the day before
            ' the range begins.
            mDateyesterday = DateAdd(DateInterval.Day, 1, CDate(LbStdayprocessdata.Text))
            mDateseek = DateAdd(DateInterval.Day, -1, TxtBeginday.DateTime)
            mySqlStr = "Select Sum(Instock) As Instocks, Sum(Outstock) As Outstocks, Sum(Insumcost) As Insumcosts, Sum(Outsumcost) As Outsumcosts "
            mySqlStr = mySqlStr & " From Stcard Where Stcode =" & mParamCode & " "
            ' Example: with processing day 10 and a range starting on day 20, the query sums days
            ' 11 to 19. If the range starts on day 5, then 11 > 4, so it sums from myStdayprocess
            ' to day 4 instead.
            If mDateyesterday.Date > mDateseek.Date Then
                mySqlStr = mySqlStr & " And Days Between " & SeekDate(myStdayprocess) & " And " & SeekDate(mDateseek) & " "
            Else
                mySqlStr = mySqlStr & " And Days Between " & SeekDate(mDateyesterday) & " And " & SeekDate(mDateseek) & " "
            End If
            If ComboLocationSeek.SelectedIndex <> 0 Then
                mLocationcode = GetLocationcodeCard()
                mySqlStr = mySqlStr & " And Locationcode =" & mParamLocation & " "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlStr
                .Connection = myConn
                ' myCmd was created new above, so its parameter list starts empty and the order
                ' matches the placeholders.
                .Parameters.AddWithValue(mParamCode, SeekCode)
                If ComboLocationSeek.SelectedIndex <> 0 Then
                    .Parameters.AddWithValue(mParamLocation, mLocationcode)
                End If
                mySqldr = .ExecuteReader()
            End With
            ' An aggregate query with no matching rows still returns one row of nulls, so the
            ' IsDBNull checks leave those sums at zero.
            mySqldr.Read()
            mInstock = 0
            mInsumcost = 0
            mOutstock = 0
            mOutsumcost = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Instocks")) Then
                    mInstock = mySqldr.Item("Instocks")
                End If
                If Not IsDBNull(mySqldr.Item("Outstocks")) Then
                    mOutstock = mySqldr.Item("Outstocks")
                End If
                If Not IsDBNull(mySqldr.Item("Insumcosts")) Then
                    mInsumcost = mySqldr.Item("Insumcosts")
                End If
                If Not IsDBNull(mySqldr.Item("Outsumcosts")) Then
                    mOutsumcost = mySqldr.Item("Outsumcosts")
                End If
                ' The carried balance is pre-range in minus out. CalcRemainFIFO reads it back from
                ' LbRemaindata.
                If mInstock - mOutstock = 0 Then
                    LbRemaindata.Text = "0.00"
                Else
                    LbRemaindata.Text = Format(mInstock - mOutstock, "#,###,###.00")
                End If
            Else
                LbRemaindata.Text = "0.00"
            End If
            mySqldr.Close()
            ' Receives the pre-range sums; the carried quantity itself reaches the calculation
            ' through LbRemaindata.
            CalcRemainFIFO(mInstock, mInsumcost, mOutstock, mOutsumcost)
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Value-based calculation. Remaining value is incoming value (pre-range, opening and in-range)
    ''' minus outgoing value (pre-range and in-range), and the unit cost is that value divided by
    ''' the remaining quantity. Example: opening 10 units worth 100, in 5 worth 80, out 3 worth 36
    ''' gives a remaining 12 units worth 144 at 12.00 each.
    ''' </summary>
    Private Sub CalcRemainFIFO(ByVal mInstockbyDay As Decimal, ByVal mInsumcostbyDay As Decimal, ByVal mOutstockbyDay As Decimal, _
                               ByVal mOutsumcostbyDay As Decimal)
        Dim mCostbyNewTotal As Decimal, mAmount As Decimal
        Dim mTotalInstock As Decimal, mTotalInsumcost As Decimal, mTotalOutstock As Decimal, mTotalOutsumcost As Decimal
        Try
            If GridView.RowCount = 0 Then Exit Sub
            mChkLoop = False
            mAmount = 0
            GridViewStcard.UpdateTotalSummary()
            mTotalInstock = Instock.SummaryItem.SummaryValue
            mTotalInsumcost = 0
            mTotalInsumcost = Insumcost.SummaryItem.SummaryValue
            mTotalOutstock = Outstock.SummaryItem.SummaryValue
            mTotalOutsumcost = 0
            mTotalOutsumcost = Outsumcost.SummaryItem.SummaryValue

            If mTotalInstock <> 0 Then
                LbTotalinstockdata.Text = Format(mTotalInstock, "#,###,###.00")
            Else
                LbTotalinstockdata.Text = "0.00"
            End If

            If mTotalOutstock <> 0 Then
                LbTotaloutstockdata.Text = Format(mTotalOutstock, "#,###,###.00")
            Else
                LbTotaloutstockdata.Text = "0.00"
            End If

            mCostbyNewTotal = 0
            Dim mRemain As Decimal = 0
            Dim mRemainSumcost As Decimal = 0
            Dim mTotalalls As Decimal = 0

            mRemain = CDec(LbStremaindata.Text) + CDec(LbRemaindata.Text) + mTotalInstock - mTotalOutstock
            ' The value is rounded to two decimals by formatting, before the division.
            mTotalalls = Format((mInsumcostbyDay + CDec(LbStremainsumcostdata.Text) + mTotalInsumcost) - (mOutsumcostbyDay + mTotalOutsumcost), "#,###,###.00")
            ' With zero remaining quantity the unit cost is shown as zero instead of dividing.
            If mRemain = 0 Then
                mCostbyNewTotal = 0
            Else
                mCostbyNewTotal = (mTotalalls) / (mRemain)
            End If

            If mCostbyNewTotal <> 0 Then
                LbStcostbyunitdata.Text = Format(mCostbyNewTotal, "#,###,###.00")
            Else
                LbStcostbyunitdata.Text = "0.00"
            End If

            If mRemain <> 0 Then
                LbTotalremaindata.Text = Format(mRemain, "#,###,###.00")
            Else
                LbTotalremaindata.Text = "0.00"
            End If

            ' The value shown here is the computed difference, not remaining quantity times unit
            ' cost as in CalcRemain.
            If mTotalalls <> 0 Then
                LbTotalalldata.Text = Format(mTotalalls, "#,###,###.00")
            Else
                LbTotalalldata.Text = "0.00"
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Files over 153600 bytes offer automatic resizing through AutosizeImage. Smaller files, or a
    ''' declined resize, load the bytes as they are.
    ''' </summary>
    Private Sub BtnOpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenFile.Click
        Dim BitStpBytes() As Byte
        Dim mmsgmod As String
        OpenFileDialog.Filter = "Jpg files (*.jpg)|*.jpg|BitStp files(*.bmp)|*.bmp|Gif files(*.gif)|*.gif|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        Dim mOldPathfile As String = mPathfile
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then
            mPathfile = OpenFileDialog.FileName
            If mPathfile.Length > 0 Then
                Try
                    BitStpBytes = File.ReadAllBytes(mPathfile)
                    If BitStpBytes.Length > 153600 Then
                        mmsgmod = "Picture file is too big click ok for resize image ?"
                        If myLanguage = "TH" Then
                            mmsgmod = "แฟ้มรูปภาพมีขนาดใหญ่ ต้องการให้โปรแกรมลดขนาดโดยอัตโนมัติ ?"
                        End If
                        If MessageBox.Show(mmsgmod, "Message", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                            AutosizeImage(mPathfile, Picture, PictureBoxSizeMode.CenterImage)
                        Else
                            Dim mOldImage As Image = Picture.Image
                            ' Loading from a MemoryStream of the bytes leaves the file itself
                            ' unlocked. The old image is disposed only after it has been replaced.
                            Picture.Image = Image.FromStream(New MemoryStream(BitStpBytes))
                            If mOldImage IsNot Nothing Then mOldImage.Dispose()
                            If Trim(mPathfile).Length > 0 Then
                                ' mByte is filled only when the file is loaded unchanged; the
                                ' resize path does not set it here.
                                mByte = File.ReadAllBytes(mPathfile)
                            End If
                        End If
                    Else
                        Dim mOldImage As Image = Picture.Image
                        Picture.Image = Image.FromStream(New MemoryStream(BitStpBytes))
                        If mOldImage IsNot Nothing Then mOldImage.Dispose()
                        If Trim(mPathfile).Length > 0 Then
                            mByte = File.ReadAllBytes(mPathfile)
                        End If
                    End If
                Catch ex As Exception
                    ' A file that is not a picture leaves the picture and its file as they were.
                    mPathfile = mOldPathfile
                    MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
        End If
        ' Clearing FileName means the dialog opens with no preselected file next time.
        OpenFileDialog.FileName = ""
    End Sub

    ''' <summary>
    ''' Does nothing when no picture is shown. Otherwise it asks for confirmation, then clears the
    ''' picture and its path.
    ''' </summary>
    Private Sub BtnClearImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnClearImg.Click
        If Picture.Image Is Nothing Then
            Exit Sub
        End If
        If MessageBox.Show(mClearPicMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Picture.Image = Nothing
        mPathfile = ""
    End Sub

    ''' <summary>
    ''' Switches the caption to add mode and sets mChkrundoc to "Y" before calling Rundoc.
    ''' </summary>
    Private Sub BtnRunningdoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRunningdoc.Click
        Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub

End Class
