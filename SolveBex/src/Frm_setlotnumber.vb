' Runs a dialog for picking the stock lots, and the quantity from each, for one item of a
' document. It works on a shared lot table, myDsStLot, which holds the lots already chosen for all
' items. ShowLotno fills the grid, either from stock-card lots that still have stock or from the
' saved selection. Grid edits run through CellValueChanged and Calcamount, which check duplicates
' and stock and keep the totals current. BtnOk validates the grid, and OKData writes the current
' item's rows back into myDsStLot. The chosen quantity and amount go back to the caller through
' myFormParameterStrA, B and C.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Public Class Frm_setlotnumber
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' Gate for GridView_CellValueChanged. Calcamount sets it False while it writes cells itself,
    ''' so those writes do not start the duplicate checks again, and sets it True when it is done.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' ShowLotno, ChkDupLotno and OKData each replace this data set with a new one. The grid keeps
    ''' the table it was bound to, so replacing this field later does not change what the grid
    ''' shows.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlClient.SqlDataAdapter
    'Language
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' These are default message texts. SetLanguage can replace each one from the form's language
    ''' file, using the keys ADD, EDT, DEL, WAN1 to WAN4, DUP, NFD and ERR.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อน Lot Number โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "Lot Number ซ้ำโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "ต้องการล้างข้อมูล Lotno เพื่อเลือกใหม่หรือไม่ ?"
    Dim mWarningMsg4 As String = "จำนวนสินค้า Lotno นี้ไม่พอ โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' Maps keys for the whole form while KeyPreview is on. Enter and Down move focus forward with
    ''' Tab, and Up moves it back with Shift+Tab. F2 runs the same validation and save as the OK
    ''' button, and F9 closes the form without resetting the return values.
    ''' </summary>
    Private Sub Frm_setlotnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            BtnOk_Click(BtnOk, EventArgs.Empty)
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        'Call Language
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' myFormParameterStrA is used here to pass this form's name to the language
                ' editor. It also carries the returned quantity, so its value is kept and put back
                ' after the editor closes.
                Dim mKeepA As String = myFormParameterStrA
                myFormParameterStrA = Me.Name
                Dim mfrm As New Frm_language
                mfrm.Location = New Point(myScreenX, myScreenY)
                mfrm.ShowDialog()
                mfrm.Dispose()
                myFormParameterStrA = mKeepA
            End If
        End If
        'End Call
    End Sub

    ''' <summary>
    ''' Marks the Enter character as handled. After KeyDown has turned the Enter press into a Tab,
    ''' the character itself is not processed further.
    ''' </summary>
    Private Sub Frm_setlotnumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the language file, sets the return parameters to their starting values, and then
    ''' fills the grid.
    ''' </summary>
    Private Sub Frm_setlotnumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Call Language
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        'End Call

        myFormParameterStrA = TxtQuan.Value
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0

        mFormtext = Me.Text
        Call ClearText()

        ' If any saved lot row belongs to the current item, the grid is rebuilt from the saved
        ' selection with "N", and the loop stops. Each row checked before that match triggers a
        ' "Y" load of the stock lots. If no row matches, or the table is empty, the stock lots are
        ' what remain shown.
        If myDsStLot.Tables("Setlotno").Rows.Count > 0 Then
            For i As Integer = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                If TxtItem.Value = myDsStLot.Tables("Setlotno").Rows(i)("Item") Then
                    Call ShowLotno("N")
                    Exit Sub
                Else
                    Call ShowLotno("Y")
                End If
            Next
        Else
            Call ShowLotno("Y")
        End If
    End Sub

    ''' <summary>
    ''' Clears the lot filter text, which ShowLotno("Y") uses as a substring match.
    ''' </summary>
    Private Sub ClearText()
        TxtLotno.Text = ""
    End Sub

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns next to the executable, if that file exists. Each line
    ''' is split on commas. The first field names the kind of control the line applies to, and the
    ''' line is passed to the matching helper.
    ''' </summary>
    Private Sub SetLanguage()
        Dim myFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(myFile) Then
            Exit Sub
        End If

        Using objReader As System.IO.StreamReader = System.IO.File.OpenText(myFile)
            Dim mLineLang As String = objReader.ReadLine '-----Read Data Line by Line------
            Do Until mLineLang Is Nothing
                Dim myLang() As String = Split(mLineLang, ",")
                Dim mChkCtl As String = Trim(myLang(0))
                If mChkCtl = "LAB" Or mChkCtl = "BTN" Or mChkCtl = "CHB" Or mChkCtl = "TOT" Or mChkCtl = "GRB" Or mChkCtl = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, myLang)
                End If
                If mChkCtl = "RBT" Then Call ShowLangRadio(Me, TabControl, myLang)
                If mChkCtl = "CMB" Then Call ShowLangCombo(Me, TabControl, myLang)
                If mChkCtl = "FRM" Then Call ShowLangForm(Me, myLang)
                If mChkCtl = "TST" Or mChkCtl = "TSP" Then Call ShowLangToolStrip(Me, myLang)
                If mChkCtl = "GRD" Then Call ShowLangGrid(Me, GridView, myLang)
                ' MSG lines use the second field as a key that picks which message variable
                ' ShowLangMSG replaces.
                If mChkCtl = "MSG" Then
                    If myLang(1) = "ADD" Then mAddMsg = ShowLangMSG(myLang(1), myLang)
                    If myLang(1) = "EDT" Then mEditMsg = ShowLangMSG(myLang(1), myLang)
                    If myLang(1) = "DEL" Then mDeleteMsg = ShowLangMSG(myLang(1), myLang)
                    If myLang(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(myLang(1), myLang)
                    If myLang(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(myLang(1), myLang)
                    If myLang(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(myLang(1), myLang)
                    If myLang(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(myLang(1), myLang)
                    If myLang(1) = "DUP" Then mDupMsg = ShowLangMSG(myLang(1), myLang)
                    If myLang(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(myLang(1), myLang)
                    If myLang(1) = "ERR" Then mErrorMsg = ShowLangMSG(myLang(1), myLang)
                End If
                mLineLang = objReader.ReadLine
                ' Reading stops at end of file, where Trim of Nothing gives an empty string. It
                ' also stops at the first blank line after the first line, so any lines after a
                ' blank line are ignored.
                If Trim(mLineLang).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        If MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Call ShowLotno("Y")
        End If
    End Sub

    Private Function SqlParam(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Adds a parameter through the provider-neutral IDbCommand interface, so one routine serves
    ''' all three command types. The @ name is ignored by OleDb, which binds parameters by position.
    ''' </summary>
    Private Sub AddSqlParam(ByVal mCommand As Object, ByVal mName As String, ByVal mValue As Object)
        Dim mDbCommand As IDbCommand = CType(mCommand, IDbCommand)
        Dim mParam As IDbDataParameter = mDbCommand.CreateParameter()
        mParam.ParameterName = "@" & mName
        ' Nothing is sent as DBNull.Value.
        If mValue Is Nothing Then mValue = DBNull.Value
        mParam.Value = mValue
        mDbCommand.Parameters.Add(mParam)
    End Sub

    ''' <summary>
    ''' Fills the grid. Mode "Y" lists stock-card lots matching the filter text and merges in lots
    ''' already chosen. Mode "N" lists only the lots already chosen for the current item. In both
    ''' modes each location code is replaced by "code = description", and Calcamount runs at the
    ''' end.
    ''' </summary>
    Private Sub ShowLotno(ByVal mChktype As String)
        Select Case myDatabasetype
            Case 0 'AccessDB
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 'SqlServerDB
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'MySqlDB
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mSql As String = ""

        Try
            With myConn
                ' Each database type gets a new connection and command object, and the connection
                ' is opened with the shared connection string. The same connection is then reused
                ' for every query in this routine.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            If mChktype = "Y" Then
                ' Multiplying by zero makes Lotquan and Lotsumcost numeric columns that start at
                ' 0. Only lots with Lotremain > 0 and SNstatus 'Y' are listed, ordered by Days,
                ' Times and then Inseries.
                mSql = "Select Stcarditem As Item,Days, Times, Inseries, Inseries As Lotno, Lotremain, Locationcode As Lotlocation, (Instock*0) As Lotquan, "
                mSql = mSql & " Incost As Lotcost, (Incost*0) As Lotsumcost "
                mSql = mSql & " From Stcard Where Stcode = " & SqlParam("Stcode") & "  And Lotremain>0 And SNstatus ='Y' "
                mSql = mSql & " And Inseries Like " & SqlParam("Inseries") & "   "
                mSql = mSql & " Order by Days, Times, Inseries "

                Select Case myDatabasetype
                    Case 0 'AccessDB
                        myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 'SqlServerDB
                        myAdapter = New SqlDataAdapter With {.SelectCommand = New SqlCommand(mSql, myConn)}
                    Case 2 'MySqlDB
                        myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(mSql, myConn)}
                End Select
                AddSqlParam(myAdapter.SelectCommand, "Stcode", TxtStcode.Text)
                ' The filter is a substring match on the lot number. For example, filter "05"
                ' becomes "%05%", and an empty filter matches every lot.
                AddSqlParam(myAdapter.SelectCommand, "Inseries", "%" & TxtLotno.Text & "%")
                ds = New DataSet
                myAdapter.Fill(ds, "Setlotno")

                If ds.Tables("Setlotno").Rows.Count > 0 Then
                    ' In edit mode, lots this item already holds are merged into the fetched list,
                    ' so their quantities show and can be changed.
                    If LbChkMode.Text = "E" Then  'Edit Mode
                        For i As Integer = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                            Dim ChkDupLotno As Boolean = False
                            Dim ChkedititemExpand As Boolean = False
                            If TxtItem.Value = myDsStLot.Tables("Setlotno").Rows(i)("Item") Then
                                ChkDupLotno = False
                                'Check Lotno
                                For ir As Integer = 0 To ds.Tables("Setlotno").Rows.Count - 1
                                    ' Checks whether this document already has this item and lot
                                    ' stored in the Setlotno table. The query runs once per
                                    ' fetched lot with the same parameters.
                                    mSql = " Select * From Setlotno  Where Docno =" & SqlParam("Docno") & " "
                                    mSql += " And Item=" & SqlParam("Item") & " "
                                    mSql += " And Lotno =" & SqlParam("Lotno") & " "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mSql
                                        .Connection = myConn
                                        .Parameters.Clear()
                                        AddSqlParam(myCmd, "Docno", LbRefdoc.Text)
                                        AddSqlParam(myCmd, "Item", myDsStLot.Tables("Setlotno").Rows(i)("Item"))
                                        AddSqlParam(myCmd, "Lotno", myDsStLot.Tables("Setlotno").Rows(i)("Lotno"))
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    ' Once the flag is True it stays True for the rest of this
                                    ' saved row.
                                    If mySqldr.HasRows = True Then ChkedititemExpand = True
                                    mySqldr.close()

                                    If ChkedititemExpand = True Then
                                        If ds.Tables("Setlotno").Rows(ir)("Lotno") = myDsStLot.Tables("Setlotno").Rows(i)("Lotno") Then
                                            ' For a lot stored with the document, the saved
                                            ' quantity is added back to the remaining stock. For
                                            ' example, 4 remaining and 6 saved shows Lotremain 10
                                            ' and Lotquan 6. A lot that is not stored gets only
                                            ' its quantity filled in.
                                            ds.Tables("Setlotno").Rows(ir)("Lotremain") += myDsStLot.Tables("Setlotno").Rows(i)("Lotquan")
                                            ds.Tables("Setlotno").Rows(ir)("Lotquan") = myDsStLot.Tables("Setlotno").Rows(i)("Lotquan")
                                            ChkDupLotno = True
                                        End If
                                    Else
                                        If ds.Tables("Setlotno").Rows(ir)("Lotno") = myDsStLot.Tables("Setlotno").Rows(i)("Lotno") Then
                                            ds.Tables("Setlotno").Rows(ir)("Lotquan") = myDsStLot.Tables("Setlotno").Rows(i)("Lotquan")
                                            ChkDupLotno = True
                                        End If
                                    End If
                                Next
                                ' A saved lot missing from the fetched list, for example one now
                                ' at zero stock or filtered out, is appended. Its Lotremain is set
                                ' equal to its saved quantity.
                                If ChkDupLotno = False Then
                                    'Check Item
                                    If TxtItem.Value = myDsStLot.Tables("Setlotno").Rows(i)("Item") Then
                                        Dim dr As DataRow = ds.Tables("Setlotno").NewRow
                                        dr("Item") = myDsStLot.Tables("Setlotno").Rows(i)("Item")
                                        dr("Lotno") = myDsStLot.Tables("Setlotno").Rows(i)("Lotno")
                                        dr("Lotremain") = myDsStLot.Tables("Setlotno").Rows(i)("Lotquan")
                                        dr("Lotlocation") = myDsStLot.Tables("Setlotno").Rows(i)("Lotlocation")
                                        dr("Lotquan") = myDsStLot.Tables("Setlotno").Rows(i)("Lotquan")
                                        dr("Lotcost") = myDsStLot.Tables("Setlotno").Rows(i)("Lotcost")
                                        dr("Lotsumcost") = myDsStLot.Tables("Setlotno").Rows(i)("Lotsumcost")
                                        ds.Tables("Setlotno").Rows.Add(dr)
                                    End If
                                End If
                            End If
                        Next
                    End If

                    If ds.Tables("Setlotno").Rows.Count = 0 Then
                        For i As Integer = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                            If TxtItem.Value = myDsStLot.Tables("Setlotno").Rows(i)("Item") Then
                                Dim dr As DataRow = ds.Tables("Setlotno").NewRow
                                dr("Item") = myDsStLot.Tables("Setlotno").Rows(i)("Item")
                                dr("Lotno") = myDsStLot.Tables("Setlotno").Rows(i)("Lotno")
                                dr("Lotremain") = myDsStLot.Tables("Setlotno").Rows(i)("Lotquan")
                                dr("Lotlocation") = myDsStLot.Tables("Setlotno").Rows(i)("Lotlocation")
                                dr("Lotquan") = myDsStLot.Tables("Setlotno").Rows(i)("Lotquan")
                                dr("Lotcost") = myDsStLot.Tables("Setlotno").Rows(i)("Lotcost")
                                dr("Lotsumcost") = myDsStLot.Tables("Setlotno").Rows(i)("Lotsumcost")
                                ds.Tables("Setlotno").Rows.Add(dr)
                            End If
                        Next
                    End If

                    ' Runs for every grid row. A location code found in Locationcode becomes, for
                    ' example, "A01 = description". A code that is not found becomes an empty
                    ' string.
                    For ir As Integer = 0 To ds.Tables("Setlotno").Rows.Count - 1
                        mSql = "Select * From Locationcode Where Locationcode= " & SqlParam("Locationcode") & "  "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Parameters.Clear()
                            AddSqlParam(myCmd, "Locationcode", ds.Tables("Setlotno").Rows(ir)("Lotlocation"))
                            mySqldr = .ExecuteReader
                        End With

                        mySqldr.Read()
                        Dim newlocation As String = ""
                        If mySqldr.HasRows = True Then
                            newlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                        End If
                        mySqldr.Close()
                        ds.Tables("Setlotno").Rows(ir)("Lotlocation") = newlocation
                        ' The line amount is cost times quantity. For example, 12.5 × 3 gives
                        ' 37.5, and rows with quantity 0 give 0.
                        ds.Tables("Setlotno").Rows(ir)("Lotsumcost") = ds.Tables("Setlotno").Rows(ir)("Lotcost") * ds.Tables("Setlotno").Rows(ir)("Lotquan")
                    Next
                Else
                    'ทำการ Gen ค่าใน Grid
                    For i As Integer = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                        ' With no stock lots found, the grid is built only from this item's saved
                        ' rows. Lotremain is set to the saved quantity, and the location is
                        ' resolved in the same way.
                        If TxtItem.Value = myDsStLot.Tables("Setlotno").Rows(i)("Item") Then
                            mSql = "Select * From Locationcode Where Locationcode= " & SqlParam("Locationcode") & "  "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Parameters.Clear()
                                AddSqlParam(myCmd, "Locationcode", myDsStLot.Tables("Setlotno").Rows(i)("Lotlocation"))
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()
                            Dim newlocation As String = ""
                            If mySqldr.HasRows = True Then
                                newlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                            End If
                            mySqldr.Close()

                            Dim dr As DataRow = ds.Tables("Setlotno").NewRow
                            dr("Item") = myDsStLot.Tables("Setlotno").Rows(i)("Item")
                            dr("Lotno") = myDsStLot.Tables("Setlotno").Rows(i)("Lotno")
                            dr("Lotremain") = myDsStLot.Tables("Setlotno").Rows(i)("Lotquan")
                            dr("Lotlocation") = newlocation
                            dr("Lotquan") = myDsStLot.Tables("Setlotno").Rows(i)("Lotquan")
                            dr("Lotcost") = myDsStLot.Tables("Setlotno").Rows(i)("Lotcost")
                            dr("Lotsumcost") = myDsStLot.Tables("Setlotno").Rows(i)("Lotsumcost")
                            ds.Tables("Setlotno").Rows.Add(dr)
                        End If
                    Next
                End If

                Dim dt1 As DataTable
                dt1 = ds.Tables("Setlotno")
                ' The "Y" grid is bound to a view sorted by Lotno, so the row order follows lot
                ' number rather than the Days/Times order of the query.
                dt1.DefaultView.Sort = "Lotno ASC"
                GridControl.DataSource = dt1.DefaultView
            Else
                ' Mode "N" only builds rows when the shared selection has rows. Otherwise the grid
                ' is left as it was.
                If myDsStLot.Tables("Setlotno").Rows.Count > 0 Then
                    ' This fill supplies the Setlotno column layout plus a zero Lotremain column.
                    ' The rows that follow are added to it.
                    mSql = "Select Setlotno.*,(Lotquan*0) As Lotremain From Setlotno Where Docno='XXXXBlankXXXX' "
                    Select Case myDatabasetype
                        Case 0 'AccessDB
                            myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                        Case 1 'SqlServerDB
                            myAdapter = New SqlDataAdapter With {.SelectCommand = New SqlCommand(mSql, myConn)}
                        Case 2 'MySqlDB
                            myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(mSql, myConn)}
                    End Select
                    ds = New DataSet
                    myAdapter.Fill(ds, "Setlotno")

                    Dim i As Integer
                    Dim k As Integer
                    Dim ix As Decimal

                    i = 0
                    ix = 0
                    For k = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                        Dim ChkDupLotno As Boolean = False
                        ' Only saved rows of the current item are rebuilt. ChkDupLotno here is a
                        ' local flag that shadows the function of the same name.
                        If TxtItem.Value = myDsStLot.Tables("Setlotno").Rows(k)("Item") Then
                            mSql = " Select * From Setlotno  Where Docno =" & SqlParam("Docno") & " "
                            mSql += " And Item=" & SqlParam("Item") & " "
                            mSql += " And Lotno =" & SqlParam("Lotno") & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Parameters.Clear()
                                AddSqlParam(myCmd, "Docno", LbRefdoc.Text)
                                AddSqlParam(myCmd, "Item", myDsStLot.Tables("Setlotno").Rows(k)("Item"))
                                AddSqlParam(myCmd, "Lotno", myDsStLot.Tables("Setlotno").Rows(k)("Lotno"))
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                ChkDupLotno = True
                            End If
                            mySqldr.close()

                            Dim rmlot As Decimal = 0
                            ' This lookup matches the lot exactly and has no Lotremain > 0 filter,
                            ' so lots that have run out still give their remaining value.
                            mSql = "Select Stcarditem As Item,Days, Times, Inseries, Inseries As Lotno, Lotremain, Locationcode As Lotlocation, (Instock*0) As Lotquan, "
                            mSql = mSql & " Incost As Lotcost, (Incost*0) As Lotsumcost "
                            mSql = mSql & " From Stcard Where Stcode = " & SqlParam("Stcode") & " "
                            mSql = mSql & " And Inseries =" & SqlParam("Inseries") & "   "
                            mSql = mSql & " Order by Days, Times, Inseries "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Parameters.Clear()
                                AddSqlParam(myCmd, "Stcode", myDsStLot.Tables("Setlotno").Rows(k)("Stcode"))
                                AddSqlParam(myCmd, "Inseries", myDsStLot.Tables("Setlotno").Rows(k)("Lotno"))
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()

                            If mySqldr.HasRows = True Then
                                ' Only the first returned row's Lotremain is used. If no row is
                                ' found, rmlot stays 0.
                                rmlot = mySqldr.Item("Lotremain")
                            End If
                            mySqldr.close()

                            ix = rmlot
                            ' If the document already stores this lot, its saved quantity is
                            ' counted as available. For example, 4 remaining plus 6 saved gives
                            ' 10. Otherwise only the 4 remaining is shown.
                            If ChkDupLotno = True Then
                                ix = myDsStLot.Tables("Setlotno").Rows(k)("Lotquan") + rmlot
                            End If

                            mSql = "Select * From Locationcode Where Locationcode= " & SqlParam("Locationcode") & "  "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Parameters.Clear()
                                AddSqlParam(myCmd, "Locationcode", myDsStLot.Tables("Setlotno").Rows(k)("Lotlocation"))
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()
                            Dim newlocation As String = ""
                            If mySqldr.HasRows = True Then
                                newlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                            End If
                            mySqldr.Close()

                            Dim dr As DataRow = ds.Tables("Setlotno").NewRow()
                            dr("Item") = TxtItem.Value
                            dr("Stcode") = TxtStcode.Text
                            dr("Lotno") = myDsStLot.Tables("Setlotno").Rows(k)("Lotno")
                            dr("Lotlocation") = newlocation
                            dr("Lotremain") = ix
                            dr("Lotquan") = myDsStLot.Tables("Setlotno").Rows(k)("Lotquan")
                            dr("Lotcost") = myDsStLot.Tables("Setlotno").Rows(k)("Lotcost")
                            dr("Lotsumcost") = myDsStLot.Tables("Setlotno").Rows(k)("Lotsumcost")
                            ds.Tables("Setlotno").Rows.Add(dr)

                            i = i + 1

                        End If
                    Next

                    ' The "N" grid is bound to the table directly, so rows keep the order of
                    ' myDsStLot.
                    GridControl.DataSource = ds.Tables("Setlotno")
                End If
            End If

            ' Recalculates the focused row and the footer totals from the freshly bound grid.
            Call Calcamount()

            myConn.Close()
        Catch ex As Exception
            ' Any failure reports the not-found message followed by the exception text, and the
            ' connection is closed.
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the stock card holds this stock code and lot number under a document other
    ''' than LbRefdoc, meaning the lot is already used elsewhere. A blank lot number returns False
    ''' without querying.
    ''' </summary>
    Public Function ChkDupLotno(ByVal mStcode As String, ByVal mLotno As String)
        Dim result As Boolean
        Dim msql As String = ""
        Dim mDupCount As Integer
        result = False
        If Trim(mLotno).Length = 0 Then
            Return result
        End If


        Select Case myDatabasetype
            Case 0 'AccessDB
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 'SqlServerDB
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'MySqlDB
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Refdoc <> excludes this form's own document, so a lot recorded by the same document
            ' is not counted as a duplicate.
            msql = "Select * From Stcard Where Stcode=" & SqlParam("Stcode") & " And Inseries =" & SqlParam("Inseries") & " And Refdoc <> " & SqlParam("Refdoc") & " "

            Select Case myDatabasetype
                Case 0 'AccessDB
                    myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(msql, myConn)}
                Case 1 'SqlServerDB
                    myAdapter = New SqlDataAdapter With {.SelectCommand = New SqlCommand(msql, myConn)}
                Case 2 'MySqlDB
                    myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(msql, myConn)}
            End Select
            AddSqlParam(myAdapter.SelectCommand, "Stcode", mStcode)
            AddSqlParam(myAdapter.SelectCommand, "Inseries", mLotno)
            AddSqlParam(myAdapter.SelectCommand, "Refdoc", LbRefdoc.Text)
            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")
            mDupCount = 0
            ' A single matching row is enough. The counter never goes above 1.
            If ds.Tables("Stcard").Rows.Count > 0 Then
                mDupCount = mDupCount + 1
            End If

            If mDupCount > 0 Then
                result = True
            End If

            myConn.Close()
            Return result
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Counts the grid rows whose Lotno equals the given value. The row being checked counts itself
    ''' once, so two or more matches means the lot appears twice. A blank value returns False.
    ''' </summary>
    Public Function ChkDupGrid(ByVal mLotno As String)
        Dim result As Boolean
        Dim i, ix As Integer

        result = False
        If Trim(mLotno).Length = 0 Then
            Return result
        End If

        ix = 0
        For i = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(i, GridView.Columns("Lotno")) = mLotno Then
                ix = ix + 1
            End If
        Next
        If ix >= 2 Then result = True
        Return result
    End Function

    ''' <summary>
    ''' Validates before saving. An empty grid, or any row with a blank Lotno, shows warning 1. A
    ''' lot entered twice shows warning 2 with that lot number. In each of these cases the routine
    ''' stops with the offending row focused. Only if both scans pass does OKData run.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim ChkDup As Boolean = False
        Dim RowIndex As Integer = 0

        ' Rows are walked by moving the focus, because GetFocusedRowCellValue reads the focused
        ' row. RowIndex records that row before any message is shown.
        GridView.MoveFirst()
        For i As Integer = 0 To GridView.RowCount - 1
            RowIndex = GridView.FocusedRowHandle
            If Trim(GridView.GetFocusedRowCellValue("Lotno")).Length = 0 Then
                ChkDup = True
                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = RowIndex
                Exit Sub
            End If
            GridView.MoveNext()
        Next

        GridView.MoveFirst()
        For j As Integer = 0 To GridView.RowCount - 1
            RowIndex = GridView.FocusedRowHandle
            If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                ChkDup = True
                MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = RowIndex
                Exit Sub
            End If
            GridView.MoveNext()
        Next

        GridView.MoveFirst()
        If ChkDup = False Then
            GridView.MoveFirst()
            OKData()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the current item's rows in myDsStLot with the grid contents, fills the return
    ''' parameters and closes the form. Rows of other items are copied to a temporary table, the
    ''' shared table is cleared, and those rows are copied back before the grid rows are appended.
    ''' </summary>
    Private Sub OKData()
        Select Case myDatabasetype
            Case 0 'AccessDB
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 'SqlServerDB
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'MySqlDB
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mSql As String = ""
        Dim dr As DataRow
        Dim item, col, i, j As Integer

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            item = 0

            ' Fetches the Setlotno column layout into a temporary table that holds rows of other
            ' items.
            mSql = "Select * From Setlotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0 'AccessDB
                    myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                Case 1 'SqlServerDB
                    myAdapter = New SqlDataAdapter With {.SelectCommand = New SqlCommand(mSql, myConn)}
                Case 2 'MySqlDB
                    myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(mSql, myConn)}
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Setlotno")

            ' Only rows of items other than the current one are kept. The current item's old rows
            ' are dropped and then replaced from the grid.
            For i = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                If TxtItem.Value <> myDsStLot.Tables("Setlotno").Rows(i)("Item") Then
                    dr = ds.Tables("Setlotno").NewRow
                    dr("Item") = myDsStLot.Tables("Setlotno").Rows(i)("Item")
                    dr("Stcode") = myDsStLot.Tables("Setlotno").Rows(i)("Stcode")
                    dr("Lotno") = myDsStLot.Tables("Setlotno").Rows(i)("Lotno")
                    ' Only the code part of the location is stored. For example, "A01 =
                    ' description" is split at "=" and trimmed to "A01". A value with no "=" is
                    ' kept whole after trimming.
                    dr("Lotlocation") = Trim(myDsStLot.Tables("Setlotno").Rows(i)("Lotlocation").ToString.Split("="c)(0))
                    dr("Lotquan") = myDsStLot.Tables("Setlotno").Rows(i)("Lotquan")
                    dr("Lotcost") = myDsStLot.Tables("Setlotno").Rows(i)("Lotcost")
                    dr("Lotsumcost") = myDsStLot.Tables("Setlotno").Rows(i)("Lotsumcost")
                    ds.Tables("Setlotno").Rows.Add(dr)
                End If
            Next

            ' Clearing removes every row from myDsStLot, including those of other items. This is
            ' why they were copied out first.
            myDsStLot.Clear()

            If ds.Tables("Setlotno").Rows.Count > 0 Then
                For i = 0 To ds.Tables("Setlotno").Rows.Count - 1
                    If TxtItem.Value <> ds.Tables("Setlotno").Rows(i)("Item") Then
                        dr = myDsStLot.Tables("Setlotno").NewRow
                        dr("Item") = ds.Tables("Setlotno").Rows(i)("Item")
                        dr("Stcode") = ds.Tables("Setlotno").Rows(i)("Stcode")
                        dr("Lotno") = ds.Tables("Setlotno").Rows(i)("Lotno")
                        dr("Lotlocation") = Trim(ds.Tables("Setlotno").Rows(i)("Lotlocation").ToString.Split("="c)(0))
                        dr("Lotquan") = ds.Tables("Setlotno").Rows(i)("Lotquan")
                        dr("Lotcost") = ds.Tables("Setlotno").Rows(i)("Lotcost")
                        dr("Lotsumcost") = ds.Tables("Setlotno").Rows(i)("Lotsumcost")
                        myDsStLot.Tables("Setlotno").Rows.Add(dr)
                    End If
                Next

                ' Appends each grid row that has a lot number and a quantity above zero. For
                ' example, a row with Lotquan 0 is left out of the saved selection.
                For j = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(j, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(j, GridView.Columns("Lotquan")) > 0 Then
                            dr = myDsStLot.Tables("Setlotno").NewRow
                            dr("Item") = TxtItem.Value
                            dr("Stcode") = TxtStcode.Text
                            dr("Lotno") = GridView.GetRowCellValue(j, GridView.Columns("Lotno"))
                            dr("Lotlocation") = Trim(GridView.GetRowCellValue(j, GridView.Columns("Lotlocation")).ToString.Split("="c)(0))
                            dr("Lotquan") = GridView.GetRowCellValue(j, GridView.Columns("Lotquan"))
                            dr("Lotcost") = GridView.GetRowCellValue(j, GridView.Columns("Lotcost"))
                            dr("Lotsumcost") = GridView.GetRowCellValue(j, GridView.Columns("Lotsumcost"))
                            myDsStLot.Tables("Setlotno").Rows.Add(dr)
                        End If
                    End If
                Next
            Else
                ' With no other items to restore, only the grid rows are appended, under the same
                ' two conditions.
                For col = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(col, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(col, GridView.Columns("Lotquan")) > 0 Then
                            dr = myDsStLot.Tables("Setlotno").NewRow
                            dr("Item") = TxtItem.Value
                            dr("Stcode") = TxtStcode.Text
                            dr("Lotno") = GridView.GetRowCellValue(col, GridView.Columns("Lotno"))
                            dr("Lotlocation") = Trim(GridView.GetRowCellValue(col, GridView.Columns("Lotlocation")).ToString.Split("="c)(0))
                            dr("Lotquan") = GridView.GetRowCellValue(col, GridView.Columns("Lotquan"))
                            dr("Lotcost") = GridView.GetRowCellValue(col, GridView.Columns("Lotcost"))
                            dr("Lotsumcost") = GridView.GetRowCellValue(col, GridView.Columns("Lotsumcost"))
                            myDsStLot.Tables("Setlotno").Rows.Add(dr)
                        End If
                    End If
                Next
            End If


            ' Returns the summed quantity in A and the summed amount in B. C is converted to
            ' Decimal, falling back to 0 if the conversion fails.
            myFormParameterStrA = TxtQuan.Value
            myFormParameterStrB = TxtTotallotamount.Value
            Try
                myFormParameterStrC = CDec(myFormParameterStrC)
            Catch ex As Exception
                myFormParameterStrC = 0
            End Try

            ' Closing here does not stop the rest of the routine, so the connection is still
            ' closed on the next line.
            Me.Close()

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Cancels by setting every return parameter to 0 before closing, so the caller receives a zero
    ''' quantity and amount.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        myFormParameterStrA = 0
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0

        Me.Close()
    End Sub

    ''' <summary>
    ''' While the grid has focus, KeyPreview is off. Enter and the arrow keys then work inside the
    ''' grid instead of being turned into Tab by the form's KeyDown. Focus leaving the grid turns it
    ''' back on.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub

    ''' <summary>
    ''' Reacts only to user edits, while mChkLoop is True. A changed Lotno is checked for duplicates
    ''' in the grid and for use by other documents. A change to Lotquan or Lotcost triggers a
    ''' recalculation.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim RowIndex As Integer = 0
        Dim ChkDup As Boolean = False
        If mChkLoop = True Then
            If e.Column.Name = "Lotno" Then
                RowIndex = GridView.FocusedRowHandle
                GridView.MoveFirst()

                ' If any lot appears twice in the grid, warning 2 is shown and the Lotno of the
                ' row that was being edited is cleared.
                For i As Integer = 0 To GridView.RowCount - 1
                    If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        ChkDup = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = RowIndex
                        ' Clearing the cell raises this event again, with an empty value in the
                        ' edited row.
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next

                GridView.MoveFirst()
                For j As Integer = 0 To GridView.RowCount - 1
                    ' Each row's lot is then checked against the stock card of other documents,
                    ' which runs one database query per row. On a hit, the edited row's Lotno is
                    ' cleared.
                    If ChkDupLotno(TxtStcode.Text, GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        ChkDup = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = RowIndex
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next
                GridView.FocusedRowHandle = RowIndex
            End If

            ' Lotquan and Lotcost are matched against the grid column's Name, so the column names
            ' must match these strings.
            If e.Column.Name = "Lotquan" Then Call Calcamount()
            If e.Column.Name = "Lotcost" Then Call Calcamount()
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the focused row and the footer totals. If a positive Lotremain is smaller than
    ''' Lotquan, warning 4 is shown, the quantity is set to 0 and the calculation runs again.
    ''' Otherwise Lotsumcost is set to cost times quantity, and TxtQuan and TxtTotallotamount take
    ''' the Lotquan and Lotsumcost column summaries.
    ''' </summary>
    Public Sub Calcamount()
        ' Turns off the CellValueChanged handling while this routine writes cells in the grid.
        mChkLoop = False
        Dim quan As Decimal = 0
        Dim cost As Decimal = 0
        Try
            ' A row whose Lotremain is 0 or less is not limited. For example, Lotremain 5 with
            ' Lotquan 8 is rejected, while Lotremain 0 with Lotquan 8 is accepted.
            If GridView.GetFocusedRowCellValue("Lotremain") > 0 Then
                If GridView.GetFocusedRowCellValue("Lotremain") < GridView.GetFocusedRowCellValue("Lotquan") Then
                    ' The quantity is reset to 0, and the row and the footer boxes are worked out
                    ' again for it.
                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Lotquan"), 0)
                    mChkLoop = True
                    ' The repeated call sees Lotquan 0, which passes the check, so it sets the
                    ' line amount to 0 and updates the totals.
                    Calcamount()
                    Exit Sub
                End If
            End If

            quan = GridView.GetFocusedRowCellValue("Lotquan")
            cost = GridView.GetFocusedRowCellValue("Lotcost")
            ' Math.Round on a Decimal rounds half to even. For example, cost 2.5 × quantity 0.938
            ' = 2.345 becomes 2.34.
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotsumcost"), Math.Round(cost * quan, 2))

            GridView.UpdateTotalSummary()

            ' Lotquan and Lotsumcost here are the grid column objects, and their summary items
            ' hold the sums that UpdateTotalSummary has just refreshed.
            TxtQuan.Value = Lotquan.SummaryItem.SummaryValue
            TxtTotallotamount.Value = Lotsumcost.SummaryItem.SummaryValue
            mChkLoop = True

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The gate is turned back on even after an error, so later user edits are still
            ' checked.
            mChkLoop = True
        End Try
    End Sub

End Class
