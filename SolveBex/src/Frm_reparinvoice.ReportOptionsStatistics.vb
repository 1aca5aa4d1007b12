' Shows and positions the range input fields for each summary report option, looks up codes
' through a search dialog, and produces a yearly count and total of invoices. Each radio button
' handler sets which date and code range labels, boxes and lookup buttons are visible, and clears
' the code boxes. The two lookup buttons open Frm_seekarcode modally and copy the value it leaves
' in the shared myFormParameterStrA into a range box. The generate button runs StatisticalData and
' then two chart routines. StatisticalData uses the shared myConn, myCmd and mySqldr objects,
' opening and closing the connection itself.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Public Class Frm_reparinvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Date range only: the code range controls are hidden and their text cleared, so no code left
    ''' from an earlier option stays in a hidden box.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.CheckedChanged
        'แสดงผล ในการใส่ค่าช่วงเวลา / เลขที่เอกสาร / บาร์โค๊ด
        'แจ้งยอดสรุป ตามช่วงเวลา
        LbBeginday.Visible = True : LbBeginday.Location = New System.Drawing.Point(590, 27)
        LbEndday.Visible = True : LbEndday.Location = New System.Drawing.Point(590, 53)
        ' Only visibility changes here; the code labels keep whatever location an earlier handler
        ' gave them.
        LbArcodeBegin.Visible = False : LbArcodeEnd.Visible = False
        TxtBeginday.Visible = True : TxtBeginday.Location = New System.Drawing.Point(697, 24)
        TxtEndday.Visible = True : TxtEndday.Location = New System.Drawing.Point(697, 50)
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        BtnMultiBegincode.Visible = False : BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Date range plus code range, laid out in rows 26 px apart: labels at y 27, 53, 79 and 105,
    ''' text boxes 3 px higher at 24, 50, 76 and 102, and lookup buttons at x 857, 2 px above their
    ''' boxes.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton2.CheckedChanged
        'แสดงผล ในการใส่ค่าช่วงเวลา / เลขที่เอกสาร / บาร์โค๊ด
        'แจ้งยอดสรุป ตามช่วงบาร์โค๊ด
        LbBeginday.Visible = True : LbBeginday.Location = New System.Drawing.Point(590, 27)
        LbEndday.Visible = True : LbEndday.Location = New System.Drawing.Point(590, 53)
        LbArcodeBegin.Visible = True : LbArcodeBegin.Location = New System.Drawing.Point(590, 79)
        LbArcodeEnd.Visible = True : LbArcodeEnd.Location = New System.Drawing.Point(590, 105)
        TxtBeginday.Visible = True : TxtBeginday.Location = New System.Drawing.Point(697, 24)
        TxtEndday.Visible = True : TxtEndday.Location = New System.Drawing.Point(697, 50)
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultibegin.Location = New System.Drawing.Point(697, 76)
        TxtMultiend.Visible = True : TxtMultiend.Location = New System.Drawing.Point(697, 102)
        BtnMultiBegincode.Visible = True : BtnMultiBegincode.Location = New System.Drawing.Point(857, 74)
        BtnMultiEndcode.Visible = True : BtnMultiEndcode.Location = New System.Drawing.Point(857, 100)
    End Sub

    ''' <summary>
    ''' Same layout as RadioButton1: date range only, with the code range hidden and emptied.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton3.CheckedChanged
        'แสดงผล ในการใส่ค่าช่วงเวลา / เลขที่เอกสาร / บาร์โค๊ด
        'แจ้งยอดสรุป จำนวนวันขาย
        LbBeginday.Visible = True : LbBeginday.Location = New System.Drawing.Point(590, 27)
        LbEndday.Visible = True : LbEndday.Location = New System.Drawing.Point(590, 53)
        LbArcodeBegin.Visible = False : LbArcodeEnd.Visible = False
        TxtBeginday.Visible = True : TxtBeginday.Location = New System.Drawing.Point(697, 24)
        TxtEndday.Visible = True : TxtEndday.Location = New System.Drawing.Point(697, 50)
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        BtnMultiBegincode.Visible = False : BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Same layout as RadioButton1: date range only.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton4.CheckedChanged
        'แสดงผล ในการใส่ค่าช่วงเวลา / เลขที่เอกสาร / บาร์โค๊ด
        'แจ้งยอดสรุป จำนวนเอกสาร
        LbBeginday.Visible = True : LbBeginday.Location = New System.Drawing.Point(590, 27)
        LbEndday.Visible = True : LbEndday.Location = New System.Drawing.Point(590, 53)
        LbArcodeBegin.Visible = False : LbArcodeEnd.Visible = False
        TxtBeginday.Visible = True : TxtBeginday.Location = New System.Drawing.Point(697, 24)
        TxtEndday.Visible = True : TxtEndday.Location = New System.Drawing.Point(697, 50)
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        BtnMultiBegincode.Visible = False : BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the code range like RadioButton2 but leaves the code label locations as they were, so
    ''' they sit wherever an earlier handler or the designer put them.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton5.CheckedChanged
        'แสดงผล ในการใส่ค่าช่วงเวลา / เลขที่เอกสาร / บาร์โค๊ด
        'แจ้งยอดสรุป ตามบาร์โค๊ด 
        'จำนวนเอกสาร
        LbBeginday.Visible = True : LbBeginday.Location = New System.Drawing.Point(590, 27)
        LbEndday.Visible = True : LbEndday.Location = New System.Drawing.Point(590, 53)
        LbArcodeBegin.Visible = True : LbArcodeEnd.Visible = True
        TxtBeginday.Visible = True : TxtBeginday.Location = New System.Drawing.Point(697, 24)
        TxtEndday.Visible = True : TxtEndday.Location = New System.Drawing.Point(697, 50)
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultibegin.Location = New System.Drawing.Point(697, 76)
        TxtMultiend.Visible = True : TxtMultiend.Location = New System.Drawing.Point(697, 102)
        BtnMultiBegincode.Visible = True : BtnMultiBegincode.Location = New System.Drawing.Point(857, 74)
        BtnMultiEndcode.Visible = True : BtnMultiEndcode.Location = New System.Drawing.Point(857, 100)
    End Sub

    ''' <summary>
    ''' Same layout as RadioButton1: date range only.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton6.CheckedChanged
        'แสดงผล ในการใส่ค่าช่วงเวลา / เลขที่เอกสาร / บาร์โค๊ด
        'แจ้งยอดสรุป จำนวนรายการสินค้า 
        'จำนวนเอกสาร
        LbBeginday.Visible = True : LbBeginday.Location = New System.Drawing.Point(590, 27)
        LbEndday.Visible = True : LbEndday.Location = New System.Drawing.Point(590, 53)
        LbArcodeBegin.Visible = False : LbArcodeEnd.Visible = False
        TxtBeginday.Visible = True : TxtBeginday.Location = New System.Drawing.Point(697, 24)
        TxtEndday.Visible = True : TxtEndday.Location = New System.Drawing.Point(697, 50)
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        BtnMultiBegincode.Visible = False : BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Positions the dialog by myFormSize: "ORG" places it at myScreenX and myScreenY, "FHD"
    ''' centres it, and any other value keeps the form's default position.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMultiBegincode.Click
        Dim Frm_Form As New Frm_seekarcode
        If myFormSize = "ORG" Then
            Frm_Form.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            Frm_Form.StartPosition = FormStartPosition.CenterScreen 'แสดง Frm กลางจอ
        End If
        ' ShowDialog blocks until the lookup closes, and a modal form is not disposed on closing,
        ' so it is disposed here. The result is then read from the shared string, not from the
        ' form.
        Frm_Form.ShowDialog(Me)
        Frm_Form.Dispose()
        ' A blank or whitespace-only result leaves the existing begin code untouched.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Mirrors BtnSeekBegin_Click but fills the end code box.
    ''' </summary>
    Private Sub BtnMultiEndcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMultiEndcode.Click
        Dim Frm_Form As New Frm_seekarcode
        If myFormSize = "ORG" Then
            Frm_Form.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            Frm_Form.StartPosition = FormStartPosition.CenterScreen 'แสดง Frm กลางจอ
        End If
        Frm_Form.ShowDialog(Me)
        Frm_Form.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub
    ''' <summary>
    ''' Runs the yearly totals first and then the two chart routines. Each routine does its own
    ''' work, so an error shown by StatisticalData does not stop the charts from running.
    ''' </summary>
    Private Sub BtnGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGen.Click
        '== กราฟมูลค่าสินค้าขาย แยกตามเดือน ==
        'ใส่ค่า ในการแสดงผล สรุปยอดขาย ตามช่วงวันเวลา
        StatisticalData()
        'กราฟมูลค่าสินค้าขาย แยกตามจำนวนครั้ง 
        'แยกตามแต่ละ สาขา ( สำหรับหลายร้าน )
        GenChartMonthlycount()
        'กราฟมูลค่าสินค้าขาย แยกตามจำนวนเงิน
        'แยกตามแต่ละ สาขา ( สำหรับหลายร้าน )
        GenChartMonthlyamount()
    End Sub
    Private Sub StatisticalData()
        ' With no year entered nothing is queried and the existing totals stay. A non-numeric year
        ' makes CInt throw inside the Try, and the error is shown as a message.
        If Trim(TxtYear.Text).Length = 0 Then Exit Sub
        ' myDatabasetype picks the provider: 0 OleDb, 1 SQL Server, 2 MySQL. Any other value keeps
        ' whatever objects myConn and myCmd already hold.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select
        Dim mSqlcmd As String = ""
        Dim mRcount As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' An open connection is closed first because its ConnectionString cannot be
                ' changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mBeginday As Date : Dim mEndday As Date
            Dim mBegincode As Integer = CInt(TxtYear.Text)
            Dim mEndcode As Integer = CInt(TxtYear.Text)
            ' Years above 2500 are read as Buddhist Era and turned into Gregorian years. For
            ' example, 2567 becomes 2024, while 2024 is used as entered.
            If mBegincode > 2500 Then mBegincode = mBegincode - 543
            If mEndcode > 2500 Then mEndcode = mEndcode - 543
            ' The date is built as text and parsed with the invariant culture, so the year is read
            ' as Gregorian whatever calendar the machine's culture uses. For example, it parses
            ' "01/01/2024".
            mBeginday = Date.ParseExact("01" + "/" + 1.ToString("00") + "/" + mBegincode.ToString, _
                                                        "dd/MM/yyyy" _
                                                        , System.Globalization.CultureInfo.InvariantCulture)
            ' DaysInMonth for December gives 31, so the range ends with "31/12/2024" for 2024.
            ' Begin and end share the same year, so the report always covers one calendar year.
            Dim mDayinmonth As Integer = Date.DaysInMonth(mEndcode, 12)
            mEndday = Date.ParseExact(mDayinmonth.ToString + "/" + 12.ToString("00") + "/" + mEndcode.ToString, _
                                                        "dd/MM/yyyy" _
                                                        , System.Globalization.CultureInfo.InvariantCulture)
            Dim mCount As Decimal = 0
            Dim mTotalall As Decimal = 0
            ' Counts the invoice headers whose Docday falls in the year. The dates come from
            ' SeekDate and are joined into the SQL text.
            mSqlcmd = "Select Count(Docno) As Countdocno From Arinvoicehead "
            mSqlcmd = mSqlcmd + " Where Docday Between " + SeekDate(mBeginday.Date) + " And " + SeekDate(mEndday.Date) + " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcmd
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' An aggregate query returns a single row, so one Read is enough. The DBNull checks
            ' mainly matter for Sum, which returns NULL when no rows match.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Countdocno")) Then
                    mCount = CDec(mySqldr.Item("Countdocno"))
                Else
                    mCount = 0
                End If
            End If
            ' The reader must be closed before the same command and connection run the next query.
            mySqldr.Close()

            ' Sums Totalall over the same date range, so the count and the amount cover the same
            ' invoices.
            mSqlcmd = "Select Sum(Totalall) As Totalalls From Arinvoicehead "
            mSqlcmd = mSqlcmd + " Where Docday Between " + SeekDate(mBeginday.Date) + " And " + SeekDate(mEndday.Date) + " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcmd
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalalls")) Then
                    mTotalall = CDec(mySqldr.Item("Totalalls"))
                Else
                    mTotalall = 0
                End If
            End If
            mySqldr.Close()

            ' The count also uses "N2", so 1234 invoices show as "1,234.00".
            TxtCountdocno.Text = mCount.ToString("N2")
            TxtTotalall.Text = mTotalall.ToString("N2")


            ' The connection is also closed in Finally, which runs whether or not an error occurs.
            ' Closing a connection that is already closed raises no error.
            myConn.Close()

        Catch ex As Exception
            ' Any failure from connecting, parsing or querying ends up here, and the text boxes
            ' keep their previous values.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Restores the normal cursor on both success and failure.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
        Exit Sub
    End Sub

End Class
