''' <summary>
''' Lets the cashier choose how a discount on the whole sale is given: by percent, a fixed amount,
''' member points or a coupon. Results go back to the caller through the shared
''' myFormParameterStrA/B/C fields. On load, the caption is built from StrD and StrC, and then all
''' four fields are cleared, so the caller must set them before the form opens. CheckLastData then
''' reads the first Salereduce row of the current document to decide which discount buttons are
''' enabled. Chkpoint reads the member's score to decide whether the point button is shown. The
''' percent and money buttons write the discount into StrA and StrB; the point and coupon buttons
''' set StrC to "P" or "C", close this form and hand over to Frm_point.
''' </summary>
Public Class Frm_calcreducetotal
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_calcreduce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myLanguage = "TH" Then
            Me.Text = Me.Text & " " & myFormParameterStrD & " : " & myFormParameterStrC
        Else
            Me.Text = "Calculate " & myFormParameterStrD & " : " & myFormParameterStrC
            BtnReducepercent.Text = "Disc %"
            BtnReducemoney.Text = "Disc Money"
            BtnReducecoupon.Text = "Coupon"
            BtnReducepoint.Text = "Point"
            BtnExit.Text = "Exit"

            mErrorMsg = "Error : "
        End If

        CheckLastData()

        myFormParameterStrA = ""
        myFormParameterStrB = ""
        myFormParameterStrC = ""
        myFormParameterStrD = ""

        LbPoint.Text = "0"
        If CDec(Calc.Text) = 0 Then
            Calc.Clear()
            Calc.Text = 0
        End If

        ' A customer code of "-" or blank counts as no member, so points can't be offered and the
        ' member lookup is skipped.
        If LbArcode.Text = "-" Or Trim(LbArcode.Text).Length = 0 Then
            BtnReducepoint.Visible = False
        Else
            Call Chkpoint()
        End If

    End Sub

    Private Sub CheckLastData()

        ' Connection and command types are chosen by myDatabasetype: 0 OleDb, 1 SqlClient, 2
        ' MySql; any other value leaves the shared myConn/myCmd as they were.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySql As String = ""
        Dim mDistype As String
        Try

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds parameters by position with "?", while SqlClient and MySql bind the
            ' named "@Docno"; the same string serves as both placeholder and parameter name.
            Dim mParam As String = If(myDatabasetype = 0, "?", "@Docno")
            mySql = "Select * From Salereduce Where Docno=" & mParam & " And Item = 1 "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue(mParam, Frm_main.LabelDocno.Text)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' HasRows reports whether the query matched anything, regardless of the Read above, so
            ' a document with no Item 1 discount row enables every button.
            If mySqldr.HasRows = True Then


                ' Reducetype 1 or 2 keeps percent and money available, 3 allows only points, 4
                ' allows only a coupon. Any other value leaves the enabled state of the buttons
                ' unchanged.
                mDistype = mySqldr.Item("Reducetype")
                If mDistype = "1" Or mDistype = "2" Then
                    BtnReducepercent.Enabled = True
                    BtnReducemoney.Enabled = True

                    BtnReducecoupon.Enabled = False
                    BtnReducepoint.Enabled = False
                End If

                If mDistype = "3" Then
                    If myLanguage = "TH" Then
                        Me.Text = "คำณวนส่วนลดรวม : ใช้แต้ม "
                    Else
                        Me.Text = "Calculate :  Point "
                    End If
                    BtnReducepercent.Enabled = False
                    BtnReducemoney.Enabled = False

                    BtnReducecoupon.Enabled = False
                    BtnReducepoint.Enabled = True
                End If

                If mDistype = "4" Then
                    If myLanguage = "TH" Then
                        Me.Text = "คำณวนส่วนลดรวม : คูปอง "
                    Else
                        Me.Text = "Calculate : Coupon "
                    End If
                    BtnReducepercent.Enabled = False
                    BtnReducemoney.Enabled = False

                    BtnReducecoupon.Enabled = True
                    BtnReducepoint.Enabled = False
                End If

            Else
                BtnReducepercent.Enabled = True
                BtnReducemoney.Enabled = True

                BtnReducecoupon.Enabled = True
                BtnReducepoint.Enabled = True
            End If

            mySqldr.Close()
            myConn.Close()
            ' Leaving here still runs the Finally block, which closes the connection a second
            ' time; closing an already closed ADO.NET connection has no effect.
            Exit Sub

        Catch moEx As Exception
            MessageBox.Show(mErrorMsg & moEx.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' A failed rollback of the shared transaction is swallowed so the message above is the
            ' only error the user sees.
            Try
                myTr.Rollback()
            Catch

            End Try

        Finally

            myConn.Close()
        End Try

    End Sub

    Private Sub Chkpoint()
        If LbArcode.Text = "-" Or Trim(LbArcode.Text).Length = 0 Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Only the date part of the current time is used, so a membership whose end day is
            ' today still matches.
            Dim mDate As DateTime = Now()
            Dim mCurDate As Date = mDate.Date

            Dim mParam As String = If(myDatabasetype = 0, "?", "@Arcode")
            ' The member row must exist, be active today (between begin and end day inclusive) and
            ' have Keepscore 'Y'; otherwise LbPoint keeps the "0" set during load.
            mySql = "Select * From Armember Where Arcode=" & mParam & " And "
            mySql = mySql & SeekDate(mCurDate) & " Between Memberbeginday And  Memberendday "
            mySql = mySql & " And Keepscore = 'Y' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue(mParam, LbArcode.Text)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            If mySqldr.HasRows = True Then
                LbPoint.Text = mySqldr.Item("Memberscore")
            End If

            ' The point button is shown only for a positive score, so a member with 0 points can't
            ' choose this path.
            If CDec(LbPoint.Text) > 0 Then
                BtnReducepoint.Visible = True
            Else
                BtnReducepoint.Visible = False
            End If

            mySqldr.Close()
            myConn.Close()

        Catch moEx As Exception
            MessageBox.Show(mErrorMsg & moEx.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub


    Private Sub BtnReducepercent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReducepercent.Click
        Dim mPercent As Decimal = 0D

        mPercent = Calc.Text
        ' Example: TxtAmount 1250 and Calc 10 give StrA = 125 (the discount amount) and StrB = 10
        ' (the percent), both stored as strings.
        myFormParameterStrA = (TxtAmount.Value * mPercent) / 100
        myFormParameterStrB = mPercent
        Me.Close()
    End Sub

    Private Sub BtnReducemoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReducemoney.Click
        myFormParameterStrA = CDec(Calc.Text)
        ' A StrB of 0 tells the caller the discount is a plain amount with no percent behind it.
        myFormParameterStrB = 0.0
        Me.Close()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back, each by sending Tab keystrokes. F2
    ''' returns the calculator value as StrA but leaves StrB cleared. F9 closes with StrA empty.
    ''' </summary>
    Private Sub Frm_calcreduce_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F2 Then
                myFormParameterStrA = Calc.Text
                Me.Close()
            End If
            If (e.KeyCode = Keys.F9) Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Frm_calcreduce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Enter character is dropped here because KeyDown has already turned it into a Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub BtnReducepoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReducepoint.Click

        Dim mshow As New Frm_point

        If myLanguage = "TH" Then
            mshow.Text = "ส่วนลดใช้แต้ม"
            mshow.LbMoney.Text = "จำนวนเงินที่ลด"
            mshow.LbShowtext.Text = "จำนวนแต้มที่ใช้"
        Else
            mshow.Text = "Discount use point"
            mshow.LbMoney.Text = "Discount"
            mshow.LbShowtext.Text = "Point"
            mshow.BtnOK.Text = "OK"
            mshow.BtnCancel.Text = "Cancel"
        End If

        ' StrC is set to "P" to mark the point path. StrA is emptied because this form returns no
        ' amount of its own on this path. The current score is passed to Frm_point in LbCurrpoint.
        myFormParameterStrC = "P"
        mshow.LbArcode.Text = Me.LbArcode.Text
        mshow.TxtAmount.Value = Me.TxtAmount.Value
        mshow.LbCurrpoint.Text = LbPoint.Text
        myFormParameterStrA = ""
        ' This form closes before Frm_point is shown modally with this form as its owner, and
        ' Frm_point is disposed once its dialog returns.
        Me.Close()
        mshow.ShowDialog(Me)
        mshow.Dispose()

    End Sub

    Private Sub BtnReducecoupon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReducecoupon.Click
        Dim mshow As New Frm_point

        If myLanguage = "TH" Then
            mshow.Text = "ส่วนลดใช้คูปอง"
            mshow.LbMoney.Text = "จำนวนเงินที่ลด"
            mshow.LbShowtext.Text = "หมายเลขคูปอง"
        Else
            mshow.Text = "Discount use coupon"
            mshow.LbMoney.Text = "Discount"
            mshow.LbShowtext.Text = "Coupon No."
            mshow.BtnOK.Text = "OK"
            mshow.BtnCancel.Text = "Cancel"
        End If

        ' This mirrors the point path with StrC set to "C". No score is passed, since a coupon is
        ' identified by the number entered in Frm_point.
        myFormParameterStrC = "C"
        mshow.LbArcode.Text = Me.LbArcode.Text
        mshow.TxtAmount.Value = Me.TxtAmount.Value
        myFormParameterStrA = ""
        Me.Close()
        mshow.ShowDialog(Me)
        mshow.Dispose()
    End Sub

End Class
