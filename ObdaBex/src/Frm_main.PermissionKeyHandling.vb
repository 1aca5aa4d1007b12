' Works out which POS actions the logged-in user may use, and resets the sale screen between
' sales. CleckPermission grants every POS right and then takes back each one the Permission table
' marks as closed. Before each sale, F8 runs ClearText, SetTemp and SetPromotion in that order.
' ClearText and SetTemp reset the labels and bind the grid to an empty Saledetail table. KeyDown
' maps the function keys to the sale actions, and F9 closes the form only when no document or held
' sale is pending. Connections are created per call from myDatabasetype, where 0, 1 and 2 select
' OleDb, SQL Server and MySQL.
Imports System
Imports System.Drawing.Printing.PrintDocument
Imports System.Drawing.Printing.PrinterSettings
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form



    Public Sub CleckPermission()
        ' When DataStatus starts with "N" the method returns before touching any POS_ field, so
        ' the rights keep whatever values they already had.
        If Mid(DataStatus.Text, 1, 1) = "N" Then Return

        ' Every right starts as "Y", so only a row whose Canopen is "N" takes one away. A right
        ' with no matching row, or with any other Canopen value, stays allowed.
        POS_arcode = "Y"
        POS_cancelsale = "Y"
        POS_cashdrawer = "Y"
        POS_deleteall = "Y"
        POS_deleteitem = "Y"
        POS_dropsale = "Y"
        POS_personcode = "Y"
        POS_price = "Y"
        POS_pricetype = "Y"
        POS_quan = "Y"
        POS_recallsale = "Y"
        POS_receivemoney = "Y"
        POS_reduceall = "Y"
        POS_reduceitem = "Y"
        POS_saletype = "Y"
        POS_taxtype = "Y"
        POS_usercount = "Y"


        ' A myDatabasetype outside 0 to 2 creates no new connection or command, and the existing
        ' myConn and myCmd objects are reused.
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

        Dim _Fieldname As String
        Dim _Param As Object

        Dim _Strsql As String = ""
        Dim _source As String = Me.Name

        Try
            With myConn                          ' กำหนด ConnectionString
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb matches parameters by position through "?", so the "@Usercode" name given
            ' below only binds by name for SQL Server and MySQL.
            If myDatabasetype = 0 Then
                _Strsql = "Select * From Permission Where Usercode=? "
            Else
                _Strsql = "Select * From Permission Where Usercode=@Usercode "
            End If
            ' Only Formname values that begin with POS_ are read, so permissions for other forms
            ' never reach the Select Case below.
            _Strsql = _Strsql & "And Formname Like 'POS_%' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = _Strsql
                .Connection = myConn
                _Param = .CreateParameter
                _Param.ParameterName = "@Usercode"
                _Param.Value = myUserCode
                .Parameters.Add(_Param)
                mySqldr = .ExecuteReader
            End With

            While mySqldr.Read

                ' This keeps the text between the first and second underscore, so "POS_cancelsale"
                ' gives "cancelsale". A Formname with no underscore raises an error that ends the
                ' loop in the Catch, which sets every right to "N".
                _Fieldname = Split(mySqldr.Item("Formname"), "_")(1)
                ' The match below is case-sensitive and exact after trimming. "POS_CancelSale"
                ' would match nothing and leave its right at "Y", while "POS_cancel_sale" yields
                ' "cancel" and is ignored too.
                _Fieldname = Trim(_Fieldname)
                Select Case _Fieldname
                    Case "arcode"
                        ' Canopen is upper-cased before the comparison, so both "n" and "N" deny
                        ' the right.
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_arcode = "N"
                        End If
                    Case "cancelsale"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_cancelsale = "N"
                        End If
                    Case "cashdrawer"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_cashdrawer = "N"
                        End If
                    Case "deleteall"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_deleteall = "N"
                        End If
                    Case "deleteitem"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_deleteitem = "N"
                        End If
                    Case "dropsale"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_dropsale = "N"
                        End If
                    Case "personcode"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_personcode = "N"
                        End If
                    Case "price"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_price = "N"
                        End If
                    Case "pricetype"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_pricetype = "N"
                        End If
                    Case "quan"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_quan = "N"
                        End If
                    Case "recallsale"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_recallsale = "N"
                        End If
                    Case "receivemoney"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_receivemoney = "N"
                        End If
                    Case "reduceall"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_reduceall = "N"
                        End If
                    Case "reduceitem"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_reduceitem = "N"
                        End If
                    Case "saletype"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_saletype = "N"
                        End If
                    Case "taxtype"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_taxtype = "N"
                        End If
                    Case "usercount"
                        If mySqldr.Item("Canopen").ToString.ToUpper = "N" Then
                            POS_usercount = "N"
                        End If
                End Select
            End While
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' After an error every right is set to "N", since the permissions could not be read.
            POS_arcode = "N"
            POS_cancelsale = "N"
            POS_cashdrawer = "N"
            POS_deleteall = "N"
            POS_deleteitem = "N"
            POS_dropsale = "N"
            POS_personcode = "N"
            POS_price = "N"
            POS_pricetype = "N"
            POS_quan = "N"
            POS_recallsale = "N"
            POS_receivemoney = "N"
            POS_reduceall = "N"
            POS_reduceitem = "N"
            POS_saletype = "N"
            POS_taxtype = "N"
            POS_usercount = "N"
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Puts the sale screen back into its empty state: no customer (cash), zero totals, today's or
    ''' the open round's date, and the input box focused.
    ''' </summary>
    Private Sub ClearText()
        Dim _today As Date

        mFoundArcode = False
        mChkArCodeUpdate = False

        ' Clear Text แสดงข้อความ

        LabelPoint.Text = ""
        LabelTotalallshow.Text = "0.00"
        LabelPartNo.Text = "0.00"
        LabelQuan.Text = "0.00"
        ' Shows how many sales are held in ListDropsale. The format prints 3 as "3.00" but prints
        ' 0 as ".00", so the check below rewrites a zero count as "0.00". F9 relies on this label
        ' parsing to a number.
        LabelDrop.Text = Format(ListDropsale.Items.Count, "#,###,###.00")
        If CDec(LabelDrop.Text) = 0 Then
            LabelDrop.Text = "0.00"
        End If

        LabelDocno.Text = ""
        LabelTaxdoc.Text = ""
        ' With a work round open, the round's transaction day is kept. Otherwise the round code is
        ' cleared and the day becomes today's date with the time removed.
        If myWorkround = "Y" Then
            LabelDays.Text = CStr(myTransday)
            TxtDays.DateTime = myTransday
        Else
            myRoundcode = ""
            _today = Now()
            myTransday = _today.Date
            LabelDays.Text = CStr(myTransday)
            TxtDays.DateTime = myTransday
        End If

        LabelTimes.Text = Timenow()
        LabelArcode.Text = "-"
        LabelArmember.Text = "N"
        If myLanguage = "TH" Then
            LabelArname.Text = "สด"
        Else
            LabelArname.Text = "Cash"
        End If
        LabelPromotioncode.Text = ""
        ' Only the setting values "1", "2" and "3" refresh the tax type display. Any other value
        ' leaves it as the previous sale left it.
        If mySetTax = "1" Then ShowTaxtype("1")
        If mySetTax = "2" Then ShowTaxtype("2")
        If mySetTax = "3" Then ShowTaxtype("3")
        LabelArpricetype.Text = myPricetype
        ShowSaletype("1")

        ' When mySameuser is not "Y", the salesperson labels are not cleared and keep the previous
        ' sale's person.
        If mySameuser = "Y" Then
            LabelPersoncode.Text = myUserCode
            LabelPersonname.Text = myUserName
        End If

        LabelTotalamount.Text = "0.00"
        LabelTotalreducemoney.Text = "0.00"
        LabelTotalreducepercent.Text = "0.00"
        LabelTotalpromotion.Text = "0.00"
        LabelTotaltrade.Text = "0.00"
        LabelTotaltax.Text = "0.00"
        LabelTotalall.Text = "0.00"
        LabelTotalnovat.Text = "0.00"

        BtnLotno.Visible = False

        mChkFoundStcode = False

        TxtInputdata.Text = ""
        TxtInputdata.Focus()

    End Sub

    ''' <summary>
    ''' Binds the grid to an empty table with the Saledetail layout, so the grid's columns exist
    ''' before any item is added.
    ''' </summary>
    Private Sub SetTemp()
        '------------------------------
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim _Strsql As String = ""
        Dim _dSet As DataSet

        ' Docno='BLANK' is used to return no rows while still giving the full column set. The
        ' aliases add SN, SNLocation and Stcarditem as extra columns; SetEdition looks up a column
        ' named "SN".
        _Strsql = "Select Saledetail.*,Stdes As SN,Locationcode As SNLocation,Item As Stcarditem From Saledetail Where Docno='BLANK' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'myDatabasetype = 0 EDBFOX
            'myDatabasetype = 1 SQLSERV
            'myDatabasetype = 2 MySQLSERV
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(_Strsql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(_Strsql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(_Strsql, myConn)
            End Select

            _dSet = New DataSet
            myAdapter.Fill(_dSet, "Saledetail")                                   ' ส่งข้อมูลใส่ Grid

            GridControl.DataSource = _dSet.Tables("Saledetail")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The Finally closes the connection on both paths, including after an error.
            myConn.Close()
        End Try
    End Sub

    Private Sub Frm_main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Checked KeyDown First Clickable Set Main.KeyPreview = True 
        If e.KeyCode = Keys.F2 Then
            ' For sale type "2", the customer is checked with ChkCreditAr and a warning is shown
            ' if the check fails. Recivemoney runs after the warning as well as on a pass.
            If Mid(LabelSaletype.Text, 1, 1) = "2" Then
                If ChkCreditAr() = False Then
                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
            Recivemoney()
        End If
        If e.KeyCode = Keys.F3 Then
            ChangeQuan()
        End If
        If e.KeyCode = Keys.F4 Then ChangePrice()
        If e.KeyCode = Keys.F5 Then Cancelsale()                ' ยกเลิกการขาย
        If e.KeyCode = Keys.F6 Then DropSale()
        If e.KeyCode = Keys.F7 Then RecallSale()

        If e.KeyCode = Keys.F8 Then
            ' F8 only starts a new sale when the grid has no rows. ClearText must run before
            ' SetPromotion, because it sets TxtDays to the day whose promotions are then loaded.
            If Me.GridView.RowCount = 0 Then
                ClearText()                       ' ชุดนี้จะประมวลผลมาก Record อาจเยอะ
                SetTemp()
                SetPromotion(Me.TxtDays.DateTime)
            End If
        End If

        If e.KeyCode = Keys.F11 Then ChangePricetype()
        If e.KeyCode = Keys.F12 Then OpenCashdrawer()
        ' "=" binds tighter than "And", so this reads as Control held and the key is L.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' Like CleckPermission, this stops when DataStatus starts with "N".
                If Mid(DataStatus.Text, 1, 1) = "N" Then Return

                myFormParameterStrA = "Frm_pos"
                ShowLanguageForm()
            End If
        End If
        If e.KeyCode = Keys.F9 Then
            ' The form closes only when no document number is shown and no sale is held. A
            ' held-sale count such as "2.00" blocks closing with the same message.
            If Trim(LabelDocno.Text).Length > 0 Then
                MessageBox.Show(mClosesaleMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            If CDec(LabelDrop.Text) > 0 Then
                MessageBox.Show(mClosesaleMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            Close()
        End If
    End Sub

    Private Sub Frm_main_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marking Enter as handled means the focused control does not receive the carriage return
        ' character.
        If e.KeyChar = CChar(Chr(13)) Then e.Handled = True           ' Return  ถ้าเป็น Enter จบเลย
    End Sub

    ''' <summary>
    ''' The "L" edition hides the Vatcalc and SN columns. Both columns must already exist in
    ''' GridView when this runs.
    ''' </summary>
    Private Sub SetEdition()
        ' Lite & stands
        If myEdition = "L" Then
            GridView.Columns("Vatcalc").Visible = False
            GridView.Columns("SN").Visible = False
        End If
    End Sub
End Class
