' Works out the promotion discount for the sale in the form's grid, checks the link to a separate
' accounting database, stops the form closing during a sale, turns maximize into a size toggle,
' and opens a socket link. CalcPromotion and ConnectAccountDB each pick an OLE DB, SQL Server or
' MySQL provider from a database-type constant. They work through form-level connection fields
' shared with the rest of the form (myConn, myAdapter, myAccConn). CalcPromotion reads the grid's
' summary totals and rows and writes only LabelTotalpromotion. ConnectAccountDB reads a text
' settings file and leaves its result in myAccStrConn and AccountLinkStatus.
Imports System.IO
Imports Stimulsoft
Imports Microsoft.Win32
Imports System.Management
Imports Stimulsoft.Report
Imports DevExpress.XtraEditors.Repository

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

#Region "Private Method"


    ''' <summary>
    ''' Loads the rule rows for one promotion code from View_proreduce and sets LabelTotalpromotion
    ''' from the grid. The first row's Protype picks the mode: R1 tests the whole sale, R2 sums grid
    ''' lines per Stgroupcode, and R3 sums them per Stcode. In every mode, Procalc "1" tests an
    ''' amount threshold and "2" a quantity threshold. Proreduceby "1" gives a percentage of the
    ''' amount; any other value gives a fixed sum for each full step of Provalue.
    ''' </summary>
    Public Sub CalcPromotion(ByVal mPromotioncode As String)

        Dim MyDataSet As DataSet
        Dim mSQL As String
        Dim mProtype, mProcalc, mProreduceby As String
        Dim mProvalue, mSumQuan, mProreduce As Decimal

        ' Reset first, so every early exit below leaves the promotion at zero.
        Me.LabelTotalpromotion.Text = "0.00"

        If Trim(mPromotioncode).Length = 0 Then Exit Sub
        If Me.GridView.RowCount = 0 Then
            Exit Sub
        End If

        '----------- ยอดขายรวมตัวลดหลังคิดเงิน ------------
        Me.GridView.UpdateTotalSummary()
        ' The summary is refreshed so the total matches the current rows. The total is written to
        ' the label rounded to two decimals, and R1 later parses that text back with CDec, so its
        ' thresholds compare against the rounded figure.
        Me.LabelTotalamount.Text = Format(Me.Amount.SummaryItem.SummaryValue, "#,###,###,###.00")
        mSumQuan = Me.Quan.SummaryItem.SummaryValue

        ' myDatabasetype describes the main sales database and decides the provider used
        ' here.
        Select Case myDatabasetype
            Case MSAccessDB
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case MSSQLServerDB
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand         'ผู้ประมวลผลคำสั่ง
            Case MySQLServerDB
                myConn = New MySql.Data.MySqlClient.MySqlConnection 'ตัวเชื่อมต่อ
                myCmd = New MySql.Data.MySqlClient.MySqlCommand     'ผู้ประมวลผลคำสั่ง
        End Select

        mSQL = ""
        mProtype = ""
        mProcalc = ""
        mProvalue = 0
        mProreduceby = ""
        mProreduce = 0

        Try
            '---------- ตรวจสอบสถานะการเชื่อมต่อ

            If myConn.State = ConnectionState.Open Then myConn.Close()
            ' An open connection is closed first, because ADO.NET does not allow ConnectionString
            ' to change while the connection is open.
            myConn.ConnectionString = myStrConn   'ประกาศสายโยง
            myConn.Open()                             'เปิดสายโยง

            '----------- ประกาศ Sql -------------
            mSQL = "Select * From View_proreduce" & " Where Promotioncode=@Promotioncode" & " Order By Procode"

            ' Builds the same single-parameter query for whichever provider matches the main
            ' database type; the adapter opens nothing new and uses the connection opened above.
            Select Case myDatabasetype             'ตัวติดต่อกับฐานข้อมูล
                Case MSAccessDB
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", mPromotioncode)
                Case MSSQLServerDB
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", mPromotioncode)
                Case MySQLServerDB
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", mPromotioncode)
            End Select

            MyDataSet = New DataSet
            myAdapter.Fill(MyDataSet, "View_proreduce")

            ' An unknown code or a code with no rules exits here; the Finally block still closes
            ' the connection.
            If MyDataSet.Tables("View_proreduce").Rows.Count = 0 Then
                Exit Sub
            End If

            '--------- Procalc -------------
            '    R1 = จำนวนเงิน
            '    R2 = จำนวน QTY
            '--------- Proreduceby -------------
            '    R1 = จำนวน %
            '    R2 = จำนวนเงิน

            mProtype = MyDataSet.Tables("View_proreduce").Rows(0).Item("Protype")
            ' Only the first row's settings are read here, so R1 applies a single rule even if the
            ' view returns several rows.
            mProcalc = MyDataSet.Tables("View_proreduce").Rows(0).Item("Procalc")
            mProvalue = MyDataSet.Tables("View_proreduce").Rows(0).Item("Provalue")
            mProreduceby = MyDataSet.Tables("View_proreduce").Rows(0).Item("Proreduceby")
            mProreduce = MyDataSet.Tables("View_proreduce").Rows(0).Item("Proreduce")

            '------------ R1 สรุปยอดขายทั้งหมด ------------
            If mProtype = "R1" Then

                If mProcalc = "1" Then
                    ' The threshold is inclusive. With a total of 2,350.00, any Provalue up to
                    ' 2,350 qualifies.
                    If (CDec(Me.LabelTotalamount.Text) > mProvalue) Or (CDec(Me.LabelTotalamount.Text) = mProvalue) Then
                        '----------- R1 จำนวน %
                        If mProreduceby = "1" Then
                            ' Percentage of the whole sale; for example, 2,350.00 at 5 gives
                            ' 117.50.
                            Me.LabelTotalpromotion.Text = Format((CDec(Me.LabelTotalamount.Text) * mProreduce) / 100, "#,###,###,###.00")
                        Else
                            '----------- R2 จำนวนเงิน
                            Dim mLoopCalc As Integer = 0
                            ' Counts whole steps of Provalue. For example, 2,350.00 with Provalue
                            ' 1,000 floors to 2, and a Proreduce of 100 gives 200.00.
                            mLoopCalc = Math.Floor(CDec(Me.LabelTotalamount.Text) / mProvalue)
                            Me.LabelTotalpromotion.Text = Format(mLoopCalc * mProreduce, "#,###,###,###.00")
                        End If
                    End If
                End If

                If mProcalc = "2" Then
                    ' The threshold here is on total quantity, but the percentage branch below
                    ' still takes its share of the money total, not of the quantity.
                    If (mSumQuan > mProvalue) Or (mSumQuan = mProvalue) Then
                        '----------- R1 จำนวน %
                        If mProreduceby = "1" Then
                            Me.LabelTotalpromotion.Text = Format((CDec(Me.LabelTotalamount.Text) * mProreduce) / 100, "#,###,###,###.00")
                        Else
                            '----------- R2 จำนวนเงิน
                            Dim mLoopCalc As Integer = 0
                            ' For example, 7 units with Provalue 3 give 2 steps, and a Proreduce
                            ' of 20 gives 40.00.
                            mLoopCalc = Math.Floor(mSumQuan / mProvalue)
                            Me.LabelTotalpromotion.Text = Format(mLoopCalc * mProreduce, "#,###,###,###.00")
                        End If
                    End If
                End If

                ' The "#,###,###,###.00" pattern prints zero as ".00", so a zero result is
                ' rewritten to the usual "0.00"; values under one also lose their leading zero.
                If CDec(Me.LabelTotalpromotion.Text) = 0 Then Me.LabelTotalpromotion.Text = "0.00"

            End If


            '------------ R2 จำแนกยอดขายตามกลุ่มสินค้า ------------
            If mProtype = "R2" Then
                ' The scan below walks the grid by moving the focused row, so the user's focus is
                ' saved and restored afterwards.
                Dim mFocusedRowHandle As Integer = Me.GridView.FocusedRowHandle
                Dim mSumPromotion As Decimal = 0
                Dim mSumAmount_Line, mSumQuan_Line As Decimal

                ' Each view row is one product-group rule. Its lines are summed and its own
                ' settings applied, and the discounts of every qualifying rule are added together.
                For mRows As Integer = 0 To MyDataSet.Tables("View_proreduce").Rows.Count - 1

                    mSumAmount_Line = 0
                    mSumQuan_Line = 0

                    ' Each rule restarts at the first row and steps with MoveNext, reading values
                    ' through the focused row, so every grid row is visited once per rule.
                    Me.GridView.MoveFirst()

                    For Loop1 As Integer = 0 To Me.GridView.RowCount - 1

                        ' A line counts toward the rule when its Stgroupcode equals the rule's
                        ' Procode; lines in several matching groups add to each.
                        If MyDataSet.Tables("View_proreduce").Rows(mRows).Item("Procode") = Me.GridView.GetFocusedRowCellValue(Me.GridView.Columns("Stgroupcode")) Then
                            '------------ คำนวณ Line
                            mSumAmount_Line = mSumAmount_Line + Me.GridView.GetFocusedRowCellValue(Me.GridView.Columns("Amount"))
                            mSumQuan_Line = mSumQuan_Line + Me.GridView.GetFocusedRowCellValue(Me.GridView.Columns("Quan"))
                        End If
                        Me.GridView.MoveNext()

                    Next

                    ' The settings are reloaded per rule, overwriting the first-row values read
                    ' above, so rules with different thresholds can coexist in one promotion.
                    mProcalc = MyDataSet.Tables("View_proreduce").Rows(mRows).Item("Procalc")
                    mProvalue = MyDataSet.Tables("View_proreduce").Rows(mRows).Item("Provalue")
                    mProreduceby = MyDataSet.Tables("View_proreduce").Rows(mRows).Item("Proreduceby")
                    mProreduce = MyDataSet.Tables("View_proreduce").Rows(mRows).Item("Proreduce")

                    '------------- คำนวณตามจำนวนเงิน ---------------
                    If mProcalc = "1" Then
                        ' Inclusive threshold on this group's summed amount only, not on the whole
                        ' sale.
                        If (mSumAmount_Line > mProvalue) Or (mSumAmount_Line = mProvalue) Then
                            '----------- R1 จำนวน %
                            If mProreduceby = "1" Then
                                mSumPromotion = mSumPromotion + ((mSumAmount_Line * mProreduce) / 100)
                            Else
                                '----------- R2 จำนวนเงิน
                                Dim mLoopCalc As Integer = 0
                                ' Whole steps of Provalue within the group; for example, a group
                                ' amount of 950 with Provalue 300 gives 3 steps times Proreduce.
                                mLoopCalc = Math.Floor(mSumAmount_Line / mProvalue)
                                mSumPromotion = mSumPromotion + (mLoopCalc * mProreduce)
                            End If
                        End If
                    End If

                    '------------- คำนวณตามจำนวน Quan ---------------
                    If mProcalc = "2" Then
                        If (mSumQuan_Line > mProvalue) Or (mSumQuan_Line = mProvalue) Then
                            '----------- R1 จำนวน %
                            If mProreduceby = "1" Then
                                ' Quantity decided eligibility, but the percentage is taken of the
                                ' group's money amount.
                                mSumPromotion = mSumPromotion + ((mSumAmount_Line * mProreduce) / 100)
                            Else
                                '----------- R2 จำนวนเงิน
                                Dim mLoopCalc As Integer = 0
                                mLoopCalc = Math.Floor(mSumQuan_Line / mProvalue)
                                mSumPromotion = mSumPromotion + (mLoopCalc * mProreduce)
                            End If
                        End If
                    End If

                Next

                ' The combined discount of all rules, formatted with the same two-decimal pattern
                ' and zero fix-up as R1.
                Me.LabelTotalpromotion.Text = Format(mSumPromotion, "#,###,###,###.00")
                If CDec(Me.LabelTotalpromotion.Text) = 0 Then Me.LabelTotalpromotion.Text = "0.00"

                ' Restores the focus saved before the scan.
                Me.GridView.FocusedRowHandle = mFocusedRowHandle

            End If

            '------------ R3 จำแนกยอดขายตามสินค้า ------------
            If mProtype = "R3" Then
                ' Same flow as R2, except lines are matched per product through Stcode.
                Dim mFocusedRowHandle As Integer = Me.GridView.FocusedRowHandle
                Dim mSumPromotion As Decimal = 0
                Dim mSumAmount_Line, mSumQuan_Line As Decimal

                For mRows As Integer = 0 To MyDataSet.Tables("View_proreduce").Rows.Count - 1

                    mSumAmount_Line = 0
                    mSumQuan_Line = 0

                    Me.GridView.MoveFirst()

                    For Loop1 As Integer = 0 To Me.GridView.RowCount - 1

                        ' Matches the grid's Stcode against Procode, so each rule covers one
                        ' product code.
                        If MyDataSet.Tables("View_proreduce").Rows(mRows).Item("Procode") = Me.GridView.GetFocusedRowCellValue(Me.GridView.Columns("Stcode")) Then
                            '------------ คำนวณ Line
                            mSumAmount_Line = mSumAmount_Line + Me.GridView.GetFocusedRowCellValue(Me.GridView.Columns("Amount"))
                            mSumQuan_Line = mSumQuan_Line + Me.GridView.GetFocusedRowCellValue(Me.GridView.Columns("Quan"))
                        End If
                        Me.GridView.MoveNext()

                    Next

                    mProcalc = MyDataSet.Tables("View_proreduce").Rows(mRows).Item("Procalc")
                    mProvalue = MyDataSet.Tables("View_proreduce").Rows(mRows).Item("Provalue")
                    mProreduceby = MyDataSet.Tables("View_proreduce").Rows(mRows).Item("Proreduceby")
                    mProreduce = MyDataSet.Tables("View_proreduce").Rows(mRows).Item("Proreduce")

                    '------------- คำนวณตามจำนวนเงิน ---------------
                    If mProcalc = "1" Then
                        If (mSumAmount_Line > mProvalue) Or (mSumAmount_Line = mProvalue) Then
                            '----------- R1 จำนวน %
                            If mProreduceby = "1" Then
                                mSumPromotion = mSumPromotion + ((mSumAmount_Line * mProreduce) / 100)
                            Else
                                '----------- R2 จำนวนเงิน
                                Dim mLoopCalc As Integer = 0
                                mLoopCalc = Math.Floor(mSumAmount_Line / mProvalue)
                                mSumPromotion = mSumPromotion + (mLoopCalc * mProreduce)
                            End If
                        End If
                    End If

                    '------------- คำนวณตามจำนวน Quan ---------------
                    If mProcalc = "2" Then
                        If (mSumQuan_Line > mProvalue) Or (mSumQuan_Line = mProvalue) Then
                            '----------- R1 จำนวน %
                            If mProreduceby = "1" Then
                                mSumPromotion = mSumPromotion + ((mSumAmount_Line * mProreduce) / 100)
                            Else
                                '----------- R2 จำนวนเงิน
                                Dim mLoopCalc As Integer = 0
                                mLoopCalc = Math.Floor(mSumQuan_Line / mProvalue)
                                mSumPromotion = mSumPromotion + (mLoopCalc * mProreduce)
                            End If
                        End If
                    End If

                Next

                ' Combined discount across all product rules.
                Me.LabelTotalpromotion.Text = Format(mSumPromotion, "#,###,###,###.00")
                If CDec(Me.LabelTotalpromotion.Text) = 0 Then Me.LabelTotalpromotion.Text = "0.00"

                Me.GridView.FocusedRowHandle = mFocusedRowHandle

            End If

            myConn.Close()  'ปิดสายโยง

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' On failure the cursor is reset and the error is shown with the mErrorMsg prefix; the
            ' label keeps whatever value was already written.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally

            ' Runs on every path, including the early Exit Sub inside the Try block, so the shared
            ' connection is closed after each calculation.
            myConn.Close()  'ปิดสายโยง

        End Try

    End Sub

    ''' <summary>
    ''' Closing is refused while a document number is shown or LabelDrop holds a positive amount;
    ''' LabelDrop must hold numeric text, because CDec parses it.
    ''' </summary>
    Private Sub Frm_main_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Trim(Me.LabelDocno.Text).Length > 0 Or (CDec(Me.LabelDrop.Text) > 0) Then
            e.Cancel = True
            MessageBox.Show(mClosesaleMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' Builds an accounting-database connection string from AccountDatabaseOption.txt in the
    ''' program folder and test-opens it. It leaves the string in myAccStrConn and shows the outcome
    ''' in AccountLinkStatus.
    ''' </summary>
    Public Sub ConnectAccountDB()

        Dim mFileini As String = Application.StartupPath & "\AccountDatabaseOption.txt"
        Dim mDBPath As String = ""
        Dim mServer As String = ""
        Dim mDatabase As String = ""
        Dim mUserid As String = ""
        Dim mPassword As String = ""
        Dim mIntegrate As String = ""
        Dim mAuthen As String = "S"
        ' Defaults to the main database type, so a first line other than "0", "1" or "2" keeps the
        ' main provider.
        Dim mAccDatabasetype = myDatabasetype
        Dim TextLine As String

        ' Without the settings file, nothing is changed, including myAccStrConn and the status
        ' label.
        If Not File.Exists(mFileini) Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        '---------------------- อ่านค่าใน file INI -----------------------
        Using MyFile As System.IO.StreamReader = System.IO.File.OpenText(mFileini)

            Dim cnt As Integer = 0

            TextLine = MyFile.ReadLine()

            ' Settings are positional by line: type, file path, server, database, user, password,
            ' integrated flag, authentication mode, SQL Server version. Lines after the ninth are
            ' ignored.
            Do While Not TextLine Is Nothing
                If cnt = 0 Then
                    '----------------------- ประกาศชนิดฐานข้อมูล ------------------------------------
                    If TextLine = "0" Then
                        mAccDatabasetype = MSAccessDB
                    End If
                    If TextLine = "1" Then
                        mAccDatabasetype = MSSQLServerDB
                    End If
                    If TextLine = "2" Then
                        mAccDatabasetype = MySQLServerDB
                    End If
                End If

                If cnt = 1 Then
                    '----------------------- ประกาศ path database ------------------------------------
                    mDBPath = TextLine
                End If

                If cnt = 2 Then
                    '----------------------- ประกาศ server ------------------------------------
                    mServer = TextLine
                End If

                If cnt = 3 Then
                    '----------------------- ประกาศ database ------------------------------------
                    mDatabase = TextLine
                End If

                If cnt = 4 Then
                    '----------------------- ประกาศ userid ------------------------------------
                    mUserid = TextLine
                End If

                If cnt = 5 Then
                    '----------------------- ประกาศ password ------------------------------------
                    mPassword = TextLine
                End If

                If cnt = 6 Then
                    '----------------------- ประกาศ mIntegrate ------------------------------------
                    If TextLine = "0" Then
                        mIntegrate = CStr(0)      'No
                    Else
                        mIntegrate = CStr(1)      'Yes
                    End If
                End If

                If cnt = 7 Then '------------ประกาศค่า mauthen ---------------
                    mAuthen = TextLine
                End If

                ' Stored in a form-level field, not used for the connection string here.
                If cnt = 8 Then '------------ประกาศค่า version ของ sqlserver ---------------
                    mySQLServerVersion = TextLine
                End If

                TextLine = MyFile.ReadLine()

                cnt = cnt + 1

            Loop

            MyFile.Close()

        End Using

        '---------------------- แปรงค่าให้อยู่ใน Connectionstring -----------------------
        '------------------------- ms access -------------------------
        If mAccDatabasetype = MSAccessDB Then
            ' Access uses the Jet OLE DB provider, with only the file path from line two.
            myAccStrConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mDBPath
        End If

        '------------------------ ms sqlserver ------------------------
        If mAccDatabasetype = MSSQLServerDB Then
            ' An authentication value of "S", which is also the default when the file is shorter,
            ' selects SQL login; any other value selects Windows authentication below.
            If mAuthen = "S" Then
                Dim mPoint As Integer = 0
                For loop1 As Integer = 0 To 9
                    If Mid$(mServer, 1, 1) = CStr(loop1) Then
                        mPoint = 1
                    End If
                Next
                '--------------- ตรวจสอบการใส่ port
                If Mid$(mServer, 5, 1) = ":" Then
                    mPoint = 1
                End If
                If mPoint = 0 Then
                    myAccStrConn = "Data Source=" & mServer & ";" & "Initial Catalog=" & mDatabase & ";"
                    myAccStrConn = myAccStrConn & "Persist Security Info=True;" & "User ID=" & mUserid & ";" & "Password=" & mPassword
                Else
                    ' Address-style servers get port 1433 appended and the DBMSSOCN (TCP/IP)
                    ' network library.
                    myAccStrConn = "Data Source=" & mServer & ",1433" & ";Network Library=DBMSSOCN;"
                    myAccStrConn = myAccStrConn & "Initial Catalog=" & mDatabase & ";" & "User ID=" & mUserid & ";" & "Password=" & mPassword & ";"
                End If
            Else
                ' Windows authentication ignores the user and password lines.
                myAccStrConn = "Data Source=" & mServer & ";"
                myAccStrConn = myAccStrConn & "Initial Catalog=" & mDatabase & ";"
                myAccStrConn = myAccStrConn & "integrated Security=SSPI;"
                myAccStrConn = myAccStrConn & "Persist Security info=False;"
                myAccStrConn = myAccStrConn & "Trusted_Connection=Yes;"
            End If

        End If

        If mAccDatabasetype = MySQLServerDB Then
            ' MySQL always uses port 3306 here.
            myAccStrConn = "Server=" & mServer & ";Port=3306;Database=" & mDatabase & ";"
            myAccStrConn = myAccStrConn & "Uid=" & mUserid & ";Pwd=" & mPassword & ";"
        End If

        '---------------------- เชื่อมต่อ Database -----------------------
        Try

            '----------------------- กำหนดประเภท Database ---------------------------
            Select Case mAccDatabasetype

                Case MSAccessDB  'MS Access
                    myAccConn = New System.Data.OleDb.OleDbConnection  'ตัวเชื่อมต่อ

                Case MSSQLServerDB 'SQLServer
                    myAccConn = New SqlClient.SqlConnection  'ตัวเชื่อมต่อ

                Case MySQLServerDB    'MySQLServer
                    myAccConn = New MySql.Data.MySqlClient.MySqlConnection 'ตัวเชื่อมต่อ

            End Select

            ' The connection is opened only as a test; a failure jumps to the Catch block.
            With myAccConn
                If .State = ConnectionState.Open Then .Close() 'ถ้าการเชื่อมต่อเปิดอยู่ให้ปิดก่อน
                .ConnectionString = myAccStrConn   'ประกาศสายโยง
                .Open()                             'เปิดสายโยง
            End With

            ' Closed right away on success; only the connection string is kept for later use.
            myAccConn.Close()
            AccountLinkStatus.ForeColor = Color.Green
            AccountLinkStatus.Text = "Accounting Connect : OK ! ( " & myLinkaccount & " )"
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            AccountLinkStatus.ForeColor = Color.Red
            AccountLinkStatus.Text = "Accounting Connect : No !"
            ' On failure the stored string is replaced with "N" and the status turns red.
            myAccStrConn = "N"
        End Try

        Cursor.Current = Cursors.Default

    End Sub

#End Region

#Region "Formproperty Size"

    ''' <summary>
    ''' A maximize request is undone at once and instead toggles between SetFormMin and SetFormMax,
    ''' with mFormSizeStatus recording which size was applied last.
    ''' </summary>
    Private Sub Frm_main_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

        If Me.WindowState = FormWindowState.Maximized Then
            '--------------- ห้ามขยายเต็มหน้าจอ
            Me.WindowState = FormWindowState.Normal
            If mFormSizeStatus = True Then
                SetFormMin()
                mFormSizeStatus = False
            Else
                SetFormMax()
                mFormSizeStatus = True
            End If
        Else
            Exit Sub
        End If


    End Sub

#End Region

#Region "Smartcard"

#End Region

#Region "Winsock Connection"

    Private Sub WinSockConnect()

        ' When myCusDisplayIPAddress is "Text", no socket link is attempted and the flag and icons
        ' stay as they were.
        If myCusDisplayIPAddress = "Text" Then Exit Sub

        Try
            ' An existing connection is closed first so RemoteServer can be pointed at mIPAddress
            ' again.
            If Me.Winsock.State = Winsock2007.WinsockStates.Connected Then
                Me.Winsock.Close()
            End If
            Me.Winsock.RemoteServer = Me.mIPAddress
            Me.Winsock.Connect()
            myWinsockConnect = True
            Me.PictureWinsockON.Visible = True
            Me.PictureWinsockOFF.Visible = False
        Catch ex As Exception
            ' Any exception marks the link as down, swaps the icons and closes the socket.
            myWinsockConnect = False
            Me.PictureWinsockON.Visible = False
            Me.PictureWinsockOFF.Visible = True
            Me.Winsock.Close()
        End Try

    End Sub

#End Region

End Class
