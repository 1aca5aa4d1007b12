Public Class Frm_point
    ''' <summary>
    ''' The message fields start with Thai text. Frm_point_Load replaces each one with English text
    ''' whenever myLanguage is not "TH". mErrorMsg is a prefix that every catch block joins to the
    ''' exception message.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mMsg As String = "กรุณาตรวจสอบ จำนวนเงินที่ลด !"
    Dim mCouponMsg As String = "กรุณาป้อนหมายเลขคูปอง !"
    Dim mCouponDupMsg As String = "หมายเลขคูปองถูกใช้ไปแล้ว โปรดตรวจสอบ !"
    Dim mPointMsg As String = "กรุณาตรวจสอบ จำนวนแต้ม ! "

    ''' <summary>
    ''' mMode stays "ADD" until CheckLastData finds a stored reduction row for the current document,
    ''' and then it becomes "EDIT". In EDIT mode, OKData refunds and deletes the old rows before it
    ''' inserts, BtnCancel calls CancelData, and CheckDupCoupon leaves this document's own rows out
    ''' of its search.
    ''' </summary>
    Dim mMode As String = "ADD"

    ''' <summary>
    ''' The inputs are reset first, then the layout is chosen from myFormParameterStrC.
    ''' CheckLastData runs last so that a reduction already stored for this sale overwrites the
    ''' zeroed fields.
    ''' </summary>
    Private Sub Frm_point_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtPoint.Value = 0
        TxtReducemoney.Value = 0
        TxtRefreduce.Text = ""
        mMode = "ADD"
        If myLanguage <> "TH" Then
            mErrorMsg = "Error : "
            mMsg = "Please check reduce money !"
            mCouponMsg = "Please enter Coupon No."
            mPointMsg = "Please enter Point ! "
            mCouponDupMsg = " Coupon No. Duplicate !"
        End If
        ' Only "P" selects the point layout. Any other value hides the point controls and shows
        ' the coupon input.
        If myFormParameterStrC = "P" Then
            TxtRefreduce.Visible = False
            TxtPoint.Focus()
            PictureBoxCoupon.Visible = False
            PictureBoxPoint.Visible = True
        Else
            TxtPoint.Visible = False
            LbShowpoint.Visible = False
            LbCurrpoint.Visible = False
            PictureBoxCoupon.Visible = True
            PictureBoxPoint.Visible = False
            TxtRefreduce.Focus()
        End If
        CheckLastData()
    End Sub

    ''' <summary>
    ''' Loads the reduction already stored for the document shown on Frm_main, reading only the row
    ''' with Item = 1. Reducetype "3" is a point redemption whose Reducerate holds the points spent.
    ''' Reducetype "4" is a coupon whose Refreduce holds the coupon number. Both keep the discount
    ''' amount in Reducemoney.
    ''' </summary>
    Private Sub CheckLastData()
        ' The shared myConn and myCmd are rebuilt for the provider chosen by myDatabasetype: 0 is
        ' OleDb, 1 is SQL Server and 2 is MySQL. Any other value leaves the previous objects in
        ' place.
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

        Dim mSql As String = ""
        Try
            With myConn
                ' An open connection is closed first because ADO.NET connection classes do not
                ' accept a new ConnectionString while open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myCmd.Parameters.Clear()
            ' Parameters.Clear removes parameters left by earlier queries on the shared command.
            ' AddParam then attaches the document number and returns the placeholder to splice
            ' into the SQL text.
            mSql = "Select * From Salereduce Where Docno=" & AddParam(myCmd, "Docno", Frm_main.LabelDocno.Text) & " And Item = 1 "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read is called once, so only the first matching row is used. HasRows tells whether
            ' the query returned any row at all.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Any stored row switches the form to EDIT mode. If Reducetype is neither "3" nor
                ' "4", the fields keep the values set by Load.
                mMode = "EDIT"
                Dim mReducetype As String = mySqldr.Item("Reducetype")
                Dim mReducerate As Decimal = mySqldr.Item("Reducerate")
                Dim mReducemoney As Decimal = mySqldr.Item("Reducemoney")
                Dim mRefreduce As String = mySqldr.Item("Refreduce")

                If mReducetype = "3" Then
                    TxtPoint.Value = mReducerate
                    TxtReducemoney.Value = mReducemoney
                    TxtRefreduce.Text = ""
                    If myFormParameterStrC = "P" Then
                        ' In point mode, the points this sale already redeemed are added back to
                        ' the displayed balance, so the limit in TxtPoint_Leave lets the user
                        ' enter them again. Example: a shown balance of 100.00 and a stored
                        ' Reducerate of 40 display 140.00.
                        Dim NewPoint As Decimal = CDec(LbCurrpoint.Text) + mReducerate
                        LbCurrpoint.Text = Format(NewPoint, "#,###,###,###.00")
                    Else
                        LbCurrpoint.Text = "0"
                    End If
                End If
                If mReducetype = "4" Then
                    TxtPoint.Value = 0
                    TxtReducemoney.Value = mReducemoney
                    TxtRefreduce.Text = mRefreduce
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down simulate Tab to move focus forward, and Up simulates Shift+Tab to move back.
    ''' F2 saves, and F9 closes the form without saving anything.
    ''' </summary>
    Private Sub Frm_point_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 saves through OKData after the same duplicate-coupon check as BtnOK.
            If CheckDupCoupon() = False Then
                OKData()
            End If
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
    End Sub

    Private Sub Frm_point_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Enter character is marked handled because KeyDown has already turned that key into a
        ' Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Turns the entered points into a money discount with (points / myPointchg) * myPointmoney.
    ''' Example: with myPointchg 100 and myPointmoney 10, 250 points give 25.00. Points above the
    ''' balance shown in LbCurrpoint reset both fields to zero first, and so does a discount that
    ''' would take TxtAmount below zero.
    ''' </summary>
    Private Sub TxtPoint_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPoint.Leave
        If TxtPoint.Value > CDec(LbCurrpoint.Text) Then
            TxtReducemoney.Value = 0
            TxtPoint.Value = 0
            TxtReducemoney.Value = 0
        End If
        Dim mReduceMoney As Decimal = 0
        mReduceMoney = (TxtPoint.Value / myPointchg) * myPointmoney
        ' The comparison uses the discount computed after any reset above. A discount equal to the
        ' amount is allowed, because the result is exactly zero.
        If TxtAmount.Value - mReduceMoney < 0 Then
            TxtReducemoney.Value = 0
            TxtPoint.Value = 0
            TxtReducemoney.Value = 0
        Else
            TxtReducemoney.Value = mReduceMoney
        End If
        TxtPoint.Focus()
    End Sub

    ''' <summary>
    ''' Clears all three inputs without touching the database or mMode. Focus then returns to the
    ''' input that belongs to the current layout.
    ''' </summary>
    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        TxtReducemoney.Value = 0
        TxtPoint.Value = 0
        TxtRefreduce.Text = ""
        If myFormParameterStrC = "P" Then
            TxtPoint.Focus()
        Else
            TxtRefreduce.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_keyboard modally and passes values through the shared myFormParameterStrA and
    ''' myFormParameterStrB. B carries the current coupon text in, and A brings the typed result
    ''' back. Both are cleared afterwards so that no other form reads stale values.
    ''' myFormParameterStrC is left unchanged because the rest of this form keeps reading it.
    ''' </summary>
    Private Sub BtnKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKey.Click
        If myFormParameterStrC = "C" Then
            myFormParameterStrA = ""
            myFormParameterStrB = Trim(TxtRefreduce.Text)
            Dim frmSub As New Frm_keyboard
            With frmSub
                ' The keyboard form sits at the bottom of the working area and is centred
                ' horizontally.
                .Top = (Screen.PrimaryScreen.WorkingArea.Height - frmSub.Height) / 1
                .Left = (Screen.PrimaryScreen.WorkingArea.Width - frmSub.Width) / 2
                .ShowDialog(Me)
            End With
            If myFormParameterStrA.Length > 0 Then
                TxtRefreduce.Text = Trim(myFormParameterStrA)
            Else
                TxtRefreduce.Text = ""
            End If
            myFormParameterStrA = ""
            myFormParameterStrB = ""
            TxtRefreduce.Focus()
        Else
            myFormParameterStrA = ""
            myFormParameterStrB = ""
            Dim frmSub As New Frm_keyboard
            With frmSub
                .Top = (Screen.PrimaryScreen.WorkingArea.Height - frmSub.Height) / 1
                .Left = (Screen.PrimaryScreen.WorkingArea.Width - frmSub.Width) / 2
                .ShowDialog(Me)
            End With
            If myFormParameterStrA.Length > 0 Then
                ' The keyboard result goes straight into TxtPoint. The money discount is
                ' recomputed later, when TxtPoint_Leave runs on leaving the field or from OKData.
                TxtPoint.Text = Trim(myFormParameterStrA)
            Else
                TxtPoint.Text = ""
            End If
            myFormParameterStrA = ""
            myFormParameterStrB = ""
            BtnOK.Focus()
            TxtPoint.Focus()
        End If
    End Sub

    ''' <summary>
    ''' On a duplicate coupon or a failed lookup nothing else happens here. CheckDupCoupon has
    ''' already shown the message and cleared the inputs.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        If CheckDupCoupon() = True Then

        Else
            OKData()
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' In ADD mode nothing has been written yet, so only the shared parameter strings are
        ' reset. In EDIT mode CancelData takes the stored reduction off the sale.
        If mMode = "ADD" Then
            myFormParameterStrA = ""
            myFormParameterStrB = ""
            myFormParameterStrC = ""
        Else
            CancelData()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the input for the current mode, then writes everything in one transaction. The
    ''' Salehead totals are updated first. In EDIT mode, an earlier point redemption is refunded to
    ''' Armember and the old Salereduce rows are deleted. A new Salereduce row with Item 1 is then
    ''' inserted, and in point mode the points are deducted from Armember. Only a failed validation
    ''' keeps the form open.
    ''' </summary>
    Private Sub OKData()
        If myFormParameterStrC = "C" Then
            ' Coupon mode needs a non-blank coupon number and a discount no larger than TxtAmount.
            ' The point-mode checks in the Else branch do not apply here.
            If Trim(TxtRefreduce.Text).Length = 0 Then
                MessageBox.Show(mCouponMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If TxtReducemoney.Value > TxtAmount.Value Then
                MessageBox.Show(mMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            ' The range checks in TxtPoint_Leave run first, so a point count they reset to zero is
            ' rejected here.
            TxtPoint_Leave(TxtPoint, EventArgs.Empty)
            If TxtPoint.Value = 0 Then
                MessageBox.Show(mPointMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' The main-form labels and recalculated totals are changed before the transaction starts
        ' and are restored if it rolls back.
        If TxtReducemoney.Value > 0 Then
            Dim mPrevReducemoneyText As String = Frm_main.LabelTotalreducemoney.Text
            Dim mPrevReducepercentText As String = Frm_main.LabelTotalreducepercent.Text
            ' Setting a money discount always sets the percent discount to "0". CalcPromotion and
            ' then CalcTax recompute the main-form totals, and the Salehead update below reads
            ' those recomputed labels.
            Frm_main.LabelTotalreducemoney.Text = Format(TxtReducemoney.Value, "#,###,###,###.00")
            Frm_main.LabelTotalreducepercent.Text = "0"
            Frm_main.CalcPromotion(Frm_main.LabelPromotioncode.Text)
            Frm_main.CalcTax()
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
            Dim mSql As String = ""
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                ' Every later command sets Transaction to myTr. ADO.NET requires commands on a
                ' connection with an open transaction to be enlisted in it.
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                myCmd.Parameters.Clear()
                mSql = "Update Salehead  Set "
                ' Every value written here comes from Frm_main after the recalculation above.
                ' Totalreducepercent is written as 0, matching the label cleared before the
                ' transaction.
                mSql = mSql & "Days='" & CheckDate(Frm_main.TxtDays.DateTime) & "',"
                mSql = mSql & "Times=" & AddParam(myCmd, "Times", Frm_main.LabelTimes.Text) & ","
                mSql = mSql & "Totalamount=" & CDec(Frm_main.LabelTotalamount.Text) & ","
                mSql = mSql & "Totalreducepercent=" & 0 & ","
                mSql = mSql & "Totalreducemoney=" & CDec(Frm_main.LabelTotalreducemoney.Text) & ","
                mSql = mSql & "Totalpromotion=" & CDec(Frm_main.LabelTotalpromotion.Text) & ","
                mSql = mSql & "Totalall=" & CDec(Frm_main.LabelTotalall.Text) & ","
                mSql = mSql & "Totaltrade=" & CDec(Frm_main.LabelTotaltrade.Text) & ","
                mSql = mSql & "Totaltax=" & CDec(Frm_main.LabelTotaltax.Text) & ","
                mSql = mSql & "Totalremain=" & CDec(Frm_main.LabelTotalall.Text) & ","
                mSql = mSql & "Usercode=" & AddParam(myCmd, "Usercode", myUserCode) & " "
                mSql = mSql & "Where Docno=" & AddParam(myCmd, "Docno", Frm_main.LabelDocno.Text) & " "
                ' The command is used through an Object variable, so its members are resolved at
                ' run time. The same block then works for any of the three provider command types
                ' held in myCmd.
                Dim myCmd1 As Object
                myCmd1 = myCmd
                With myCmd1
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                myCmd1 = Nothing
                Dim mOldTotalreducemoney As Decimal
                Dim mOldReducetype As String
                ' Before the new row is written, the effect of the stored one is undone. Points
                ' are returned if it was a redemption, and the old rows are removed.
                If mMode = "EDIT" Then
                    mOldTotalreducemoney = 0
                    mOldReducetype = ""
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Salereduce Where Docno=" & AddParam(myCmd, "Docno", Frm_main.LabelDocno.Text) & " "
                    Dim myCmd1A As Object
                    myCmd1A = myCmd

                    With myCmd1A
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    myCmd1A = Nothing
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then

                        If Not IsDBNull(mySqldr.Item("Reducetype")) Then
                            mOldReducetype = mySqldr.Item("Reducetype")
                            ' Only the first row is read. For type "3", Reducerate is the number
                            ' of points spent, which the refund below adds back.
                            mOldTotalreducemoney = mySqldr.Item("Reducerate")
                        End If
                    End If
                    ' Each reader is closed before the next command runs. SqlClient without MARS
                    ' and the MySQL provider allow only one open reader per connection.
                    mySqldr.close()
                    If mOldReducetype = "3" Then
                        Dim mMemberscore As Decimal = 0
                        Dim mok As Boolean = False
                        myCmd.Parameters.Clear()
                        mSql = "Select * From Armember  Where Arcode =" & AddParam(myCmd, "Arcode", Frm_main.LabelArcode.Text) & " "
                        Dim myCmd1AA As Object
                        myCmd1AA = myCmd
                        With myCmd1AA
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        myCmd1AA = Nothing
                        mySqldr.Read()
                        ' The member row is read only to confirm that it exists with a non-null
                        ' Memberscore. The refund is an increment in SQL, not a value computed
                        ' from mMemberscore.
                        If mySqldr.HasRows = True Then
                            If Not IsDBNull(mySqldr.Item("Memberscore")) Then
                                mMemberscore = mySqldr.Item("Memberscore")
                                mok = True
                            End If
                        End If
                        mySqldr.close()
                        If mok = True Then
                            myCmd.Parameters.Clear()
                            mSql = "Update Armember Set "
                            mSql = mSql & "Memberscore=Memberscore+(" & mOldTotalreducemoney & ") "
                            mSql = mSql & " Where Arcode =" & AddParam(myCmd, "Arcode", Frm_main.LabelArcode.Text) & " "
                            Dim myCmd2A As Object
                            myCmd2A = myCmd
                            With myCmd2A
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                            myCmd2A = Nothing
                        End If
                    End If
                    myCmd.Parameters.Clear()
                    ' Every Salereduce row for the document is deleted, not just Item 1, so after
                    ' the insert below the sale has exactly one reduction row.
                    mSql = "Delete From Salereduce Where Docno = " & AddParam(myCmd, "Docno", Frm_main.LabelDocno.Text) & " "
                    Dim myCmd0 As Object
                    myCmd0 = myCmd
                    With myCmd0
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    myCmd0 = Nothing
                End If


                myCmd.Parameters.Clear()
                ' For points, Reducetype is "3", Refreduce is blank and Reducerate is the point
                ' count. For coupons, Reducetype is "4", Refreduce is the coupon number and
                ' Reducerate is 0. Remainmoney is the total minus the discount. Example: a total
                ' of 500.00 with a 25.00 discount stores 475.00.
                mSql = "Insert Into Salereduce(Docno,Item,Reducetype,Refreduce,Amountmoney,Reducerate,Reducemoney,Remainmoney)"
                mSql = mSql & " Values (" & AddParam(myCmd, "Docno", Frm_main.LabelDocno.Text) & ","
                mSql = mSql & "" & 1 & ","
                If myFormParameterStrC = "P" Then
                    mSql = mSql & "'" & "3" & "',"
                    ' Coupon text is cleared in point mode so that the parameter added next stores
                    ' an empty Refreduce.
                    TxtRefreduce.Text = ""
                Else
                    mSql = mSql & "'" & "4" & "',"
                End If
                mSql = mSql & AddParam(myCmd, "Refreduce", Trim(TxtRefreduce.Text)) & ","
                mSql = mSql & "" & CDec(Frm_main.LabelTotalamount.Text) & ","
                If myFormParameterStrC = "P" Then
                    mSql = mSql & "" & TxtPoint.Value & ","
                Else
                    mSql = mSql & "" & 0 & ","
                End If
                mSql = mSql & "" & CDec(Frm_main.LabelTotalreducemoney.Text) & ","
                mSql = mSql & "" & CDec(Frm_main.LabelTotalamount.Text) - CDec(Frm_main.LabelTotalreducemoney.Text) & ")"
                Dim myCmd1B As Object
                myCmd1B = myCmd
                With myCmd1B
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                myCmd1B = Nothing
                ' Only point mode changes the member score at this point. A coupon row needs no
                ' balance change.
                If myFormParameterStrC = "P" Then
                    myCmd.Parameters.Clear()
                    mSql = "Update Armember Set "
                    ' This subtracts from the stored score, so points another terminal added
                    ' meanwhile stay. In EDIT mode the refund above comes first. Example: stored 300
                    ' and earlier redemption 200 gives a refund to 500; redeeming 150 then stores
                    ' 350.
                    mSql = mSql & "Memberscore=Memberscore-(" & TxtPoint.Value & ") "
                    mSql = mSql & " Where Arcode =" & AddParam(myCmd, "Arcode", Frm_main.LabelArcode.Text) & " "
                    Dim myCmd2 As Object
                    myCmd2 = myCmd
                    With myCmd2
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    myCmd2 = Nothing
                End If
                ' Commit makes the Salehead update, the refund, the delete, the insert and the
                ' deduction take effect together.
                myTr.Commit()
                myConn.Close()
                Frm_main.TxtInputdata.Focus()
            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Try
                    myTr.Rollback()
                Catch
                End Try
                ' After a rollback the main-form labels are put back to their earlier text, and
                ' the totals are recomputed so that the screen matches the database again.
                Frm_main.LabelTotalreducemoney.Text = mPrevReducemoneyText
                Frm_main.LabelTotalreducepercent.Text = mPrevReducepercentText
                Frm_main.CalcPromotion(Frm_main.LabelPromotioncode.Text)
                Frm_main.CalcTax()
            Finally
                myConn.Close()
                ' The Finally block closes the form and returns focus to the main input after
                ' success and after failure alike. To retry after an error, the user has to open
                ' the form again.
                Me.Close()
                Frm_main.TxtInputdata.Focus()
            End Try
        Else
            ' A zero discount is rejected here, and the form stays open so the amount can be
            ' corrected.
            MessageBox.Show(mMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.Close()
        Frm_main.TxtInputdata.Focus()
    End Sub


    ''' <summary>
    ''' Does work only in EDIT mode. It clears the money and percent discount on the main form and
    ''' recomputes the totals. Then, in one transaction, it writes those totals to Salehead, refunds
    ''' the points of a stored type "3" row, and deletes every Salereduce row for the document.
    ''' </summary>
    Private Sub CancelData()
        If mMode = "EDIT" Then
            Frm_main.LabelTotalreducemoney.Text = "0.00"
            Frm_main.LabelTotalreducepercent.Text = "0"
            Frm_main.CalcPromotion(Frm_main.LabelPromotioncode.Text)
            Frm_main.CalcTax()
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
            Dim mSql As String = ""
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                myCmd.Parameters.Clear()
                mSql = "Update Salehead  Set "
                mSql = mSql & "Days='" & CheckDate(Frm_main.TxtDays.DateTime) & "',"
                mSql = mSql & "Times=" & AddParam(myCmd, "Times", Frm_main.LabelTimes.Text) & ","
                mSql = mSql & "Totalamount=" & CDec(Frm_main.LabelTotalamount.Text) & ","
                mSql = mSql & "Totalreducepercent=" & 0 & ","
                mSql = mSql & "Totalreducemoney=" & CDec(Frm_main.LabelTotalreducemoney.Text) & ","
                mSql = mSql & "Totalpromotion=" & CDec(Frm_main.LabelTotalpromotion.Text) & ","
                mSql = mSql & "Totalall=" & CDec(Frm_main.LabelTotalall.Text) & ","
                mSql = mSql & "Totaltrade=" & CDec(Frm_main.LabelTotaltrade.Text) & ","
                mSql = mSql & "Totaltax=" & CDec(Frm_main.LabelTotaltax.Text) & ","
                mSql = mSql & "Totalremain=" & CDec(Frm_main.LabelTotalall.Text) & ","
                mSql = mSql & "Usercode=" & AddParam(myCmd, "Usercode", myUserCode) & " "
                mSql = mSql & "Where Docno=" & AddParam(myCmd, "Docno", Frm_main.LabelDocno.Text) & " "
                Dim myCmd1 As Object
                myCmd1 = myCmd
                With myCmd1
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                myCmd1 = Nothing
                Dim mOldTotalreducemoney As Decimal
                Dim mOldReducetype As String
                ' The stored row is found the same way as in OKData. Only a type "3" row leads to
                ' a Memberscore refund, and a coupon row is simply deleted.
                mOldTotalreducemoney = 0
                mOldReducetype = ""
                myCmd.Parameters.Clear()
                mSql = "Select * From Salereduce Where Docno=" & AddParam(myCmd, "Docno", Frm_main.LabelDocno.Text) & " "
                Dim myCmd1A As Object
                myCmd1A = myCmd
                With myCmd1A
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                myCmd1A = Nothing
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Reducetype")) Then
                        mOldReducetype = mySqldr.Item("Reducetype")
                        mOldTotalreducemoney = mySqldr.Item("Reducerate")
                    End If
                End If
                mySqldr.close()
                If mOldReducetype = "3" Then
                    Dim mMemberscore As Decimal = 0
                    Dim mok As Boolean = False
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Armember  Where Arcode =" & AddParam(myCmd, "Arcode", Frm_main.LabelArcode.Text) & " "
                    Dim myCmd1AA As Object
                    myCmd1AA = myCmd
                    With myCmd1AA
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    myCmd1AA = Nothing
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Memberscore")) Then
                            mMemberscore = mySqldr.Item("Memberscore")
                            mok = True
                        End If
                    End If
                    mySqldr.close()
                    If mok = True Then
                        myCmd.Parameters.Clear()
                        mSql = "Update Armember Set "
                        mSql = mSql & "Memberscore=Memberscore+(" & mOldTotalreducemoney & ") "
                        mSql = mSql & " Where Arcode =" & AddParam(myCmd, "Arcode", Frm_main.LabelArcode.Text) & " "
                        Dim myCmd2A As Object
                        myCmd2A = myCmd
                        With myCmd2A
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                        myCmd2A = Nothing
                    End If
                End If
                myCmd.Parameters.Clear()
                mSql = "Delete From Salereduce Where Docno = " & AddParam(myCmd, "Docno", Frm_main.LabelDocno.Text) & " "
                Dim myCmd0 As Object
                myCmd0 = myCmd
                With myCmd0
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                myCmd0 = Nothing

                myTr.Commit()
                myConn.Close()
                Frm_main.TxtInputdata.Focus()
            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Try
                    myTr.Rollback()
                Catch
                End Try
            Finally
                myConn.Close()
                Me.Close()
                Frm_main.TxtInputdata.Focus()
            End Try
        End If
        Me.Close()
        Frm_main.TxtInputdata.Focus()
    End Sub

    ''' <summary>
    ''' Returns True when the entered coupon number already appears on a type "4" Salereduce row,
    ''' and False otherwise. Point mode skips the query and returns False at once. On a duplicate,
    ''' all three inputs are cleared and the message is shown, so callers only need to skip saving.
    ''' </summary>
    Private Function CheckDupCoupon() As Boolean
        Dim aOK As Boolean = False
        If myFormParameterStrC = "P" Then
            Return aOK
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

        Dim mSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myCmd.Parameters.Clear()
            ' The coupon number goes in as a parameter after Trim, so a stored number matches the
            ' entered one only when the text matches after trimming.
            mSql = "Select * From Salereduce  Where Reducetype = '4' And  Refreduce = " & AddParam(myCmd, "Refreduce", Trim(TxtRefreduce.Text)) & " "
            ' In EDIT mode the sale's own stored coupon row would match, so it is left out.
            If mMode = "EDIT" Then
                mSql = mSql & "And Docno <> " & AddParam(myCmd, "Docno", Frm_main.LabelDocno.Text) & " "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' Existence is all that matters, so a single Read followed by HasRows is enough.
            If mySqldr.HasRows = True Then
                TxtPoint.Value = 0
                TxtReducemoney.Value = 0
                TxtRefreduce.Text = ""
                aOK = True
                MessageBox.Show(mCouponDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            mySqldr.Close()
            myConn.Close()
            TxtRefreduce.Focus()
            Return aOK
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtRefreduce.Focus()
            ' A failed lookup also counts as a duplicate, which blocks the save.
            Return True
        Finally
            myConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Creates the parameter through the command's own CreateParameter so that it matches the
    ''' provider. It names the parameter "@" plus aName, adds it, and returns the placeholder for
    ''' the SQL text. OleDb gets "?" markers, which are matched by position, so parameters must be
    ''' added in the order their placeholders appear in the SQL. For example, the Salehead update
    ''' adds Times, Usercode and then Docno. SqlClient and MySQL match by the "@" names instead.
    ''' </summary>
    Private Function AddParam(ByVal aCmd As Object, ByVal aName As String, ByVal aValue As Object) As String
        Dim aParam As Object = aCmd.CreateParameter()
        aParam.ParameterName = "@" & aName
        aParam.Value = aValue
        aCmd.Parameters.Add(aParam)
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & aName
    End Function

End Class
