''' <summary>
''' Lets the user pick lot numbers and quantities for one stock line (TxtItem, TxtStcode) and writes
''' the choice into the shared myDsOpenLot table "Openlotno". Load fills the grid through ShowLotno,
''' either from open lots read from Stcard ("Y") or from the lots already held in myDsOpenLot for
''' this item ("N"). Grid edits run the duplicate checks ChkDupGrid and ChkDupLotno, and Calcamount
''' caps each quantity by the lot's remaining stock and refreshes the totals. OK (the button or F2)
''' validates the grid and calls OKData, which rebuilds myDsOpenLot and hands the totals back
''' through myFormParameterStrA to C; Exit zeroes those parameters instead.
''' </summary>
Public Class Frm_openlotnumber
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' Gate for GridView_CellValueChanged. Calcamount sets it to False while it writes cells
    ''' itself, so those writes do not run the duplicate checks or Calcamount again, and sets it
    ''' back to True when it finishes. It starts as False, so cell changes are ignored until
    ''' Calcamount first runs at the end of ShowLotno.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Default message texts. SetLanguage replaces each one with the MSG line whose second field is
    ''' ERR, ADD, EDT, DEL, WAN1 to WAN4, DUP or NFD, when such a line exists.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก " '70-04-29
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อน Lot Number โปรดตรวจสอบ !" '70-04-29
    Dim mWarningMsg2 As String = "Lot Number ซ้ำโปรดตรวจสอบ !" '70-04-29
    Dim mWarningMsg3 As String = "ต้องการล้างข้อมูล Lotno เพื่อเลือกใหม่หรือไม่ ?"
    Dim mWarningMsg4 As String = "จำนวนสินค้า Lotno นี้ไม่พอ โปรดตรวจสอบ !" '70-04-29
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !" '70-04-29
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !" '70-04-29
    ''' <summary>
    ''' Working DataSet shared by ShowLotno, ChkDupLotno and OKData, and each of them assigns a new
    ''' one. The grid stays bound to the table it was given, so replacing this field later does not
    ''' change what the grid shows.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlClient.SqlDataAdapter

    '******แส้ Shortcut
    Private Sub Frm_openlotnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Down move to the next control by sending Tab. While the grid has focus,
        ' KeyPreview is off and these keys go to the grid instead.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            ' Up sends Shift+Tab to move back one control.
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 runs the same empty and duplicate lot checks as the OK button before saving.
            BtnOk_Click(BtnOk, EventArgs.Empty)
        ElseIf e.KeyCode = Keys.F9 Then
            ' F9 closes without the reset that BtnExit does, so the caller sees the values Load
            ' preset: A is the starting quantity and B to E are 0.
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then '69-12-02
            ' Ctrl+L opens the language editor unless myVersion is "SS".
            If myModule.myVersion <> "SS" Then '69-12-26
                ' myFormParameterStrA carries this form's name to Frm_language. The caller's value
                ' is saved first and restored after the dialog closes, so the result this form
                ' passes back is not lost.
                Dim mKeepA As String = myFormParameterStrA
                myFormParameterStrA = Me.Name '69-12-25
                Dim objlanguage As New Frm_language
                objlanguage.Location = New Point(myScreenX, myScreenY)
                objlanguage.ShowDialog()
                objlanguage.Dispose()
                myFormParameterStrA = mKeepA
            End If
        End If
    End Sub
    Private Sub Frm_openlotnumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' The Enter character is marked handled, so the form does not process it again after
        ' KeyDown has already turned the key into a Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub Frm_openlotnumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Language setup runs before any data is loaded, so the grid columns and messages use the
        ' chosen texts before ShowLotno can show a message.
        CreateLanguageFileWithGrid(Me, TabControl, GridControl) '69-12-30
        SetLanguage() '70-01-07
        ' Parameters are preset here so that a close by F9 or the window box returns the starting
        ' quantity in A and zeros in B to E.
        myFormParameterStrA = Me.TxtQuan.Value
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0
        mFormtext = Me.Text
        ' The lot filter is cleared before the first load. The "Y" query matches Inseries LIKE
        ' '%<TxtLotno>%', so empty text matches every lot with a value.
        ClearText()

        ' Rows are scanned in order. Each row before the first one whose Item equals TxtItem runs
        ' ShowLotno("Y") again, and the first matching row switches to ShowLotno("N") and ends
        ' Load. If no row matches, the grid keeps the last "Y" result.
        If myDsOpenLot.Tables("Openlotno").Rows.Count > 0 Then
            For i As Integer = 0 To myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                If Me.TxtItem.Value = myDsOpenLot.Tables("Openlotno").Rows(i).Item("Item") Then
                    ShowLotno("N") '"Y" เอาเฉพาะ ที่ยังมีค้าง คือ ที่ยัง Return ไม่หมด เอาเฉพาะจำนวนเหลือ คือ || "N" เอายอดเหลือ
                    Exit Sub '69-12-06
                Else '69-12-06
                    ShowLotno("Y") '"Y" เอาเฉพาะ ที่ยังมีค้าง คือ ที่ยัง Return ไม่หมด เอาเฉพาะจำนวนเหลือ คือ || "N" เอายอดเหลือ
                End If
            Next
        Else
            ' With no shared lot rows at all, the grid starts from the open lots in Stcard.
            ShowLotno("Y") '"Y" เอาเฉพาะ ที่ยังมีค้าง คือ ที่ยัง Return ไม่หมด เอาเฉพาะจำนวนเหลือ คือ || "N" เอายอดเหลือ
        End If
    End Sub
    Private Sub ClearText()
        ' Clears the lot filter text that ShowLotno("Y") uses in its LIKE condition.
        Me.TxtLotno.Text = ""

    End Sub
    Private Sub SetLanguage() '70-01-07
        ' The language file is Application.StartupPath\Language\<form name>.ns, one
        ' comma-separated entry per line.
        Dim mLanguagefile As String = System.Windows.Forms.Application.StartupPath & "\Language\" & (Me.Name).ToString & ".ns"
        ' Without the file, the designer texts and the default messages above stay in place.
        If System.IO.File.Exists(mLanguagefile) = False Then
            Exit Sub '69-12-31
        End If
        Using objReader As IO.StreamReader = IO.File.OpenText(mLanguagefile)
            Dim mLineStr As String = objReader.ReadLine
            While Not (mLineStr Is Nothing)
                ' The first field, trimmed, is the entry type that chooses the handler. The whole
                ' field array is passed on to that handler.
                Dim mField() As String = Split(mLineStr, ",")
                Dim mComName As String = Trim(mField(0)).ToString
                ' These entry types also set tooltips, which is why ToolTip is passed along.
                If mComName = "LAB" Or mComName = "BTN" Or mComName = "CHB" Or mComName = "TOT" Or mComName = "GRB" Or mComName = "TAB" Then '69-12-30
                    ShowLangText(Me, TabControl, ToolTip, mField) '************ ใส่ ToolTip ด้วย
                End If
                If mComName = "RBT" Then
                    ShowLangRadio(Me, TabControl, mField)
                End If
                If mComName = "CMB" Then
                    ShowLangCombo(Me, TabControl, mField)
                End If
                If mComName = "FRM" Then
                    ShowLangForm(Me, mField)
                End If
                If mComName = "TST" Or mComName = "TSP" Then '69-12-26
                    ShowLangToolStrip(Me, mField)
                End If
                If mComName = "GRD" Then '69-12-30
                    ShowLangGrid(Me, GridView, mField)
                End If
                ' For MSG lines the second field, untrimmed, must match the key exactly. A key
                ' that matches nothing is ignored.
                If mComName = "MSG" Then '70-01-08
                    If mField(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(mField(1), mField)
                    End If
                    If mField(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(mField(1), mField)
                    End If
                    If mField(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(mField(1), mField)
                    End If
                    If mField(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(mField(1), mField)
                    End If
                    If mField(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(mField(1), mField)
                    End If
                    If mField(1) = "WAN3" Then
                        mWarningMsg3 = ShowLangMSG(mField(1), mField)
                    End If
                    If mField(1) = "WAN4" Then
                        mWarningMsg4 = ShowLangMSG(mField(1), mField)
                    End If
                    If mField(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(mField(1), mField)
                    End If
                    If mField(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mField(1), mField)
                    End If
                    If mField(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mField(1), mField)
                    End If
                End If

                mLineStr = objReader.ReadLine
                ' Reading stops at the first blank or whitespace-only line, so later lines are
                ' never applied. Trim returns an empty string for Nothing, so the end of the file
                ' also ends the loop here.
                If Trim(mLineStr).Length = 0 Then Exit While
            End While
            objReader.Close()
        End Using
    End Sub
    Private Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        ' After confirmation the grid is rebound to a fresh "Y" result filtered by the current
        ' TxtLotno, so grid edits not yet saved by OK are replaced.
        If MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            ShowLotno("Y") '"Y" เอาเฉพาะ ที่ยังมีค้าง คือ ที่ยัง Return ไม่หมด เอาเฉพาะจำนวนเหลือ คือ || "N" เอายอดเหลือ
        End If
    End Sub
    Private Function SqlText(ByVal mValue As Object) As String
        ' Escapes a value for a quoted SQL literal by doubling single quotes, so A'B becomes A''B.
        ' For MySQL (type 2), backslashes are doubled first, because MySQL reads a backslash
        ' inside a string literal as an escape.
        Dim mText As String = Convert.ToString(mValue)
        If myModule.myDatabasetype = 2 Then mText = mText.Replace("\", "\\")
        Return mText.Replace("'", "''")
    End Function
    Private Sub ShowLotno(ByVal mChktype As String)
        ' ใหม่
        Select Case myModule.myDatabasetype
            ' The database type picks the provider: 0 is OleDb, 1 is SqlClient and 2 is MySQL. The
            ' shared myConn and myCmd are replaced with new objects on every call, and any other
            ' value keeps whatever objects were there before.
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSql As String = ""
        Dim myDr As DataRow
        Dim myDr2 As DataRow

        Try
            With myConn
                ' ConnectionString can only be changed while the connection is closed, so an open
                ' connection is closed before the string is set.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' ดึง lotno Return เก่า
            If mChktype = "Y" Then
                ' "Y" mode reads Stcard lots for this stock code that still have Lotremain above 0
                ' and SNstatus 'Y'. Columns are aliased to the grid's column names, and Lotquan
                ' and Lotsumcost are built as zero-valued numeric columns (Instock*0, Incost*0),
                ' so the user starts with nothing selected.
                mSql = "Select Stcarditem As Item,Days, Times, Inseries, Inseries As Lotno, Lotremain, Locationcode As Lotlocation, (Instock*0) As Lotquan, "
                mSql += " Incost As Lotcost, (Incost*0) As Lotsumcost "
                mSql = mSql & " From Stcard Where Stcode = '" & SqlText(TxtStcode.Text) & "'  And Lotremain>0 And SNstatus ='Y' "
                mSql = mSql & " And Inseries Like '%" & SqlText(Me.TxtLotno.Text) & "%'   "
                mSql += " Order by Days, Times, Inseries "
                ' Same provider switch for the adapter. Fill below uses the connection that is
                ' already open.
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDb.OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myModule.myConn)
                    Case 1
                        myModule.myAdapter = New SqlClient.SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myModule.myConn)
                    Case 2
                        myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myModule.myConn)
                End Select
                ds = New DataSet
                ' The result goes into a table named "Openlotno", the same name as in myDsOpenLot,
                ' so rows can be copied between them by column name.
                myModule.myAdapter.Fill(ds, "Openlotno")
                If ds.Tables("Openlotno").Rows.Count > 0 Then


                    ' In edit mode ("E"), the lots this item already holds in myDsOpenLot are
                    ' merged into the Stcard result.
                    If LbChkMode.Text = "E" Then

                        For i As Integer = 0 To myModule.myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                            Dim mChklotno As Boolean = False
                            Dim mChklotnosame As Boolean = False
                            If Me.TxtItem.Value = myDsOpenLot.Tables("Openlotno").Rows(i).Item("Item") Then
                                mChklotno = False
                                For j As Integer = 0 To ds.Tables("Openlotno").Rows.Count - 1
                                    '----1-01-21
                                    mSql = " Select * From Openlotno  Where Docno ='" & SqlText(LbRefdoc.Text) & "' "
                                    ' Item is put into the SQL without quotes, so it is compared
                                    ' as a number.
                                    mSql = mSql & " And Item=" & myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Item") & " "
                                    mSql = mSql & " And Lotno ='" & SqlText(myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotno")) & "' "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mSql
                                        .Connection = myConn
                                        ' Each reader is closed before the next command runs,
                                        ' because the shared connection is used for one reader at
                                        ' a time.
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    ' The flag is set when the document in LbRefdoc already has
                                    ' this item and lot saved in Openlotno. The check depends only
                                    ' on the shared row, so every j gets the same answer.
                                    If mySqldr.HasRows = True Then
                                        mChklotnosame = True
                                    End If
                                    mySqldr.close()
                                    ' A saved lot has already been taken out of Stcard's
                                    ' Lotremain. Its saved quantity is added back so the user may
                                    ' keep or change it. Example: Stcard remain 5 and saved
                                    ' Lotquan 3 give Lotremain 8 and Lotquan 3.
                                    If mChklotnosame = True Then '--
                                        If ds.Tables("Openlotno").Rows(j).Item("Lotno") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotno") Then
                                            ds.Tables("Openlotno").Rows(j).Item("Lotremain") = ds.Tables("Openlotno").Rows(j).Item("Lotremain") + myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotquan")
                                            ds.Tables("Openlotno").Rows(j).Item("Lotquan") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotquan")
                                            mChklotno = True
                                        End If
                                        '---1-01-21
                                    Else
                                        ' A lot chosen but not saved keeps Stcard's Lotremain and
                                        ' only shows the chosen quantity.
                                        If ds.Tables("Openlotno").Rows(j).Item("Lotno") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotno") Then
                                            ds.Tables("Openlotno").Rows(j).Item("Lotquan") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotquan")
                                            mChklotno = True
                                        End If
                                    End If
                                Next

                                ' A shared lot missing from the Stcard result, because the filter
                                ' or Lotremain>0 left it out, is added with Lotremain equal to its
                                ' own Lotquan. It can then be kept or reduced but not raised.
                                If mChklotno = False Then  'ข้อมูลใหม่
                                    If Me.TxtItem.Value = myDsOpenLot.Tables("Openlotno").Rows(i).Item("Item") Then
                                        Dim dr As DataRow
                                        dr = ds.Tables("Openlotno").NewRow
                                        dr("Item") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Item")
                                        dr("Lotno") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotno")
                                        dr("Lotremain") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotquan")
                                        dr("Lotlocation") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotlocation")
                                        dr("Lotquan") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotquan")
                                        dr("Lotcost") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotcost")
                                        dr("Lotsumcost") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotsumcost")
                                        ds.Tables("Openlotno").Rows.Add(dr)
                                    End If

                                End If
                            End If
                        Next
                    End If '"E"

                    If ds.Tables("Openlotno").Rows.Count = 0 Then
                        For j As Integer = 0 To myModule.myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                            If Me.TxtItem.Value = myDsOpenLot.Tables("Openlotno").Rows(j).Item("Item") Then
                                Dim dr As DataRow
                                dr = ds.Tables("Openlotno").NewRow
                                dr("Item") = myModule.myDsOpenLot.Tables("Openlotno").Rows(j)("Item")
                                dr("Lotno") = myModule.myDsOpenLot.Tables("Openlotno").Rows(j)("Lotno")
                                dr("Lotremain") = myModule.myDsOpenLot.Tables("Openlotno").Rows(j)("Lotquan")
                                dr("Lotlocation") = myModule.myDsOpenLot.Tables("Openlotno").Rows(j)("Lotlocation")
                                dr("Lotquan") = myModule.myDsOpenLot.Tables("Openlotno").Rows(j)("Lotquan")
                                dr("Lotcost") = myModule.myDsOpenLot.Tables("Openlotno").Rows(j)("Lotcost")
                                dr("Lotsumcost") = myModule.myDsOpenLot.Tables("Openlotno").Rows(j)("Lotsumcost")
                                ds.Tables("Openlotno").Rows.Add(dr)
                            End If
                        Next
                    End If

                    '*************** To Find Lotlocation
                    Dim myDrLocation2 As DataRow '70-01-09
                    ' Each row's location code is replaced by display text, and its row total is
                    ' worked out again.
                    For t As Integer = 0 To ds.Tables("Openlotno").Rows.Count - 1
                        mSql = "Select * From Locationcode Where Locationcode= '" & SqlText(ds.Tables("Openlotno").Rows(t).Item("Lotlocation")) & "'  "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With

                        mySqldr.Read()
                        Dim mLocationdes As String = ""
                        If mySqldr.HasRows = True Then
                            ' The display text is "code = description". OKData later keeps only
                            ' the part before "=" when it writes the rows back.
                            mLocationdes = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                        End If
                        mySqldr.Close()

                        ' An unknown location code becomes an empty string.
                        ds.Tables("Openlotno").Rows(t).Item("Lotlocation") = mLocationdes


                        ' The row total is cost times quantity, unrounded here. Calcamount rounds
                        ' only the row that has focus.
                        ds.Tables("Openlotno").Rows(t).Item("Lotsumcost") = ds.Tables("Openlotno").Rows(t).Item("Lotcost") * ds.Tables("Openlotno").Rows(t).Item("Lotquan")
                    Next

                Else ''No Data ใหม่ ครั้งแรก

                    ' No open Stcard lot matched. The grid is built only from this item's rows in
                    ' myDsOpenLot, each with Lotremain equal to its Lotquan.
                    For i As Integer = 0 To myModule.myDsOpenLot.Tables("Openlotno").Rows.Count - 1

                        If Me.TxtItem.Value = myDsOpenLot.Tables("Openlotno").Rows(i).Item("Item") Then
                            '*************** To Find Lotlocation

                            mSql = "Select * From Locationcode Where Locationcode= '" & SqlText(myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotlocation")) & "'  "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()
                            Dim mLocationdes As String = ""
                            If mySqldr.HasRows = True Then
                                mLocationdes = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                            End If
                            mySqldr.Close()
                            '************************ Change เลือก Location 

                            Dim dr As DataRow
                            dr = ds.Tables("Openlotno").NewRow
                            dr("Item") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Item")
                            dr("Lotno") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotno")
                            ' Lotremain is set to the chosen quantity, so Calcamount will not let
                            ' the quantity go above it.
                            dr("Lotremain") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotquan")
                            dr("Lotlocation") = mLocationdes
                            dr("Lotquan") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotquan")
                            dr("Lotcost") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotcost")
                            dr("Lotsumcost") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotsumcost")
                            ds.Tables("Openlotno").Rows.Add(dr)
                        End If

                    Next


                End If


                Dim view As DataTable
                view = ds.Tables("Openlotno")
                ' The grid is bound to the sorted DefaultView, so rows are shown and walked in
                ' Lotno order.
                view.DefaultView.Sort = "Lotno ASC"
                GridControl.DataSource = view.DefaultView
            Else

                ' "N" mode: the grid is built from the lots already chosen for this item. When
                ' myDsOpenLot is empty, the DataSource is not changed.
                If myDsOpenLot.Tables("Openlotno").Rows.Count > 0 Then
                    ' This fill gives the Openlotno columns plus a zero Lotremain column. The rows
                    ' added below then fill it.
                    mSql = "Select Openlotno.*,(Lotquan*0) As Lotremain From Openlotno Where Docno='XXXXBlankXXXX' "
                    Select Case myModule.myDatabasetype
                        Case 0
                            myModule.myAdapter = New OleDb.OleDbDataAdapter
                            myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myModule.myConn)
                        Case 1
                            myModule.myAdapter = New SqlClient.SqlDataAdapter
                            myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myModule.myConn)
                        Case 2
                            myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myModule.myConn)
                    End Select
                    ds = New DataSet
                    myModule.myAdapter.Fill(ds, "Openlotno")
                    Dim n As Integer = 0
                    Dim mNewsumqty As Decimal = 0
                    For i As Integer = 0 To myModule.myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                        Dim mChklotnosame As Boolean = False
                        ' Only shared rows for this item are shown. Rows for other items stay in
                        ' myDsOpenLot untouched.
                        If Me.TxtItem.Value = myDsOpenLot.Tables("Openlotno").Rows(i).Item("Item") Then
                            '----1-01-21
                            mSql = " Select * From Openlotno  Where Docno ='" & SqlText(LbRefdoc.Text) & "' "
                            ' The same saved-row check as in "Y" mode, for document LbRefdoc, this
                            ' item and this lot.
                            mSql = mSql & " And Item=" & myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Item") & " "
                            mSql = mSql & " And Lotno ='" & SqlText(myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotno")) & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                mChklotnosame = True
                            End If
                            mySqldr.close()
                            '---1-01-21
                            Dim mLotqty As Decimal = 0
                            ' Reads the current Lotremain of this exact lot from Stcard. Only the
                            ' first row returned is used, and if no row is found the remain stays
                            ' 0.
                            mSql = "Select Stcarditem As Item,Days, Times, Inseries, Inseries As Lotno, Lotremain, Locationcode As Lotlocation, (Instock*0) As Lotquan, " ''70-01-08
                            mSql = mSql & " Incost As Lotcost, (Incost*0) As Lotsumcost "
                            'and lotremain ดึงครั้งเดียว ที่ผ่านมา 69-01-18
                            mSql = mSql & " From Stcard Where Stcode = '" & SqlText(myDsOpenLot.Tables("Openlotno").Rows(i).Item("Stcode")) & "' "
                            mSql = mSql & " And Inseries ='" & SqlText(myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotno")) & "'   "
                            mSql = mSql & " Order by Days, Times, Inseries "

                            'ตรวจสอบ Lotno Duplicate
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                mLotqty = mySqldr.Item("Lotremain")
                            End If
                            mySqldr.close()
                            Dim mNewlotqty As Decimal = mLotqty
                            ' A lot already saved for the document gets its saved quantity added
                            ' back. Example: Stcard remain 2 and saved Lotquan 3 give Lotremain 5.
                            ' An unsaved lot keeps Stcard's value.
                            If mChklotnosame = True Then
                                mNewlotqty = (myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotquan")) + mLotqty
                            End If
                            '-----

                            mSql = "Select * From Locationcode Where Locationcode= '" & SqlText(myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotlocation")) & "'  "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            Dim mLocationdes As String = ""
                            If mySqldr.HasRows = True Then
                                mLocationdes = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                            End If
                            mySqldr.Close()
                            Dim dr As DataRow
                            dr = ds.Tables("Openlotno").NewRow
                            ' Item and Stcode come from the form rather than the shared row, so
                            ' every added row belongs to the current line.
                            dr("Item") = Me.TxtItem.Value
                            dr("Stcode") = Me.TxtStcode.Text
                            dr("Lotno") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotno")
                            dr("Lotlocation") = mLocationdes 'Return Lotlocation เหมือนเดิม
                            dr("Lotremain") = mNewlotqty
                            dr("Lotquan") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotquan")
                            dr("Lotcost") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotcost")
                            dr("Lotsumcost") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotsumcost")
                            ds.Tables("Openlotno").Rows.Add(dr)
                            n += 1
                        End If
                    Next
                    ' Bound without sorting, so rows appear in myDsOpenLot order.
                    GridControl.DataSource = ds.Tables("Openlotno")
                End If
            End If
            ' Calcamount works on the row that has focus. It fills TxtQuan and TxtTotallotamount
            ' from the grid footers and sets mChkLoop to True, which turns on the cell-change
            ' checks.
            Call Calcamount()
            myConn.Close()

        Catch ex As Exception
            ' Any failure shows the not-found message with the error text, and the connection is
            ' closed.
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when Stcard already has this lot for this stock code under a reference document
    ''' other than LbRefdoc. Rows of the current document do not count as duplicates.
    ''' </summary>
    Public Function ChkDupLotno(ByVal mStcode As String, ByVal mLotno As String)
        Dim mChk As Boolean
        Dim mDup As Integer
        Dim mSql As String = ""
        mChk = False
        ' An empty or blank lot number returns False without opening a connection.
        If Trim(mLotno).Length = 0 Then Return mChk '69-04-09

        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With

            mSql = "Select * From Stcard Where Stcode='" & SqlText(mStcode) & "' And Inseries ='" & SqlText(mLotno) & "' And Refdoc <> '" & SqlText(LbRefdoc.Text) & "' "
            Select Case myModule.myDatabasetype
                Case 0
                    myModule.myAdapter = New OleDb.OleDbDataAdapter
                    myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myModule.myConn)
                Case 1
                    myModule.myAdapter = New SqlClient.SqlDataAdapter
                    myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myModule.myConn)
                Case 2
                    myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myModule.myConn)
            End Select
            ' Replaces the shared ds field. The grid keeps the table it was bound to.
            ds = New DataSet
            myModule.myAdapter.Fill(ds, "Stcard")

            mDup = 0
            ' Any matching row makes the lot a duplicate.
            If ds.Tables("Stcard").Rows.Count > 0 Then mDup = mDup + 1

            If mDup > 0 Then mChk = True

            myConn.Close()
            Return mChk '69-04-09

        Catch ex As Exception
            ' On error the message is shown and the function leaves without assigning a return
            ' value.
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Function '69-04-09
        End Try

    End Function
    ''' <summary>
    ''' Returns True when at least two grid rows hold this lot number. The row being checked counts
    ''' once itself, so the limit is 2. Example: for lots A, B, A, checking A gives True and
    ''' checking B gives False.
    ''' </summary>
    Public Function ChkDupGrid(ByVal mLotno As String)
        Dim mChk As Boolean = False
        ' An empty lot is never reported as a duplicate here; BtnOk_Click reports empty lots
        ' separately.
        If Trim(mLotno).Length = 0 Then Return mChk '69-02-18

        Dim Dup As Integer = 0
        For i As Integer = 0 To GridView.RowCount - 1

            ' Cell values are compared with the lot text using the = operator, so "A1" and "a1"
            ' count as different lots unless Option Compare Text is set.
            If GridView.GetRowCellValue(i, GridView.Columns("Lotno")) = mLotno Then
                Dup = Dup + 1
            End If
        Next

        If Dup >= 2 Then '69-04-11
            mChk = True
        End If
        Return mChk
    End Function
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ' A grid with no rows is rejected with the "no lot entered" warning.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub '69-12-06
        Else
            Dim mChk As Boolean = False
            Dim LotNofocusrow As Integer
            ' Rows are walked by moving focus from the first row, so when a check fails the
            ' offending row is left focused for the user.
            GridView.MoveFirst()
            LotNofocusrow = 0
            For i As Integer = 0 To GridView.RowCount - 1
                LotNofocusrow = GridView.FocusedRowHandle '69-04-11
                ' First pass: any row with a blank lot number stops the save.
                If Trim(GridView.GetFocusedRowCellValue("Lotno")).Length = 0 Then
                    mChk = True
                    MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    GridView.FocusedRowHandle = LotNofocusrow
                    Exit Sub
                Else
                    GridView.MoveNext()
                End If
            Next

            GridView.MoveFirst()
            Dim xxO As Integer
            LotNofocusrow = 0
            ' Second pass: the first focused row whose lot appears twice in the grid stops the
            ' save. The database duplicate check runs earlier, when the lot cell is edited.
            For xxO = 0 To GridView.RowCount - 1
                LotNofocusrow = GridView.FocusedRowHandle '69-04-11

                If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                    mChk = True
                    MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    GridView.FocusedRowHandle = LotNofocusrow
                    Exit Sub '69-02-18
                Else
                    GridView.MoveNext()
                End If
            Next
            GridView.MoveFirst()

            If mChk = False Then
                GridView.MoveFirst()
                ' Both passes found nothing, so the grid is written back through OKData.
                OKData()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds myDsOpenLot. Rows for other items are kept, and this item's rows are replaced by
    ''' the grid rows that have a lot number and a quantity above 0.
    ''' </summary>
    Private Sub OKData()
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim myDr As DataRow
        Dim n As Integer
        Dim mSql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With

            n = 0
            ' Only the Openlotno column layout is needed here. ds serves as a staging table for
            ' the rows that must survive the Clear below.
            mSql = "Select * From Openlotno Where Docno='XXXXBlankXXXX' "
            Select Case myModule.myDatabasetype
                Case 0
                    myModule.myAdapter = New OleDb.OleDbDataAdapter
                    myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myModule.myConn)
                Case 1
                    myModule.myAdapter = New SqlClient.SqlDataAdapter
                    myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myModule.myConn)
                Case 2
                    myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myModule.myConn)
            End Select
            ds = New DataSet
            myModule.myAdapter.Fill(ds, "Openlotno")

            For i As Integer = 0 To myModule.myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                ' Rows for other items are copied out. This item's old rows are left behind and so
                ' drop out.
                If Me.TxtItem.Value <> myDsOpenLot.Tables("Openlotno").Rows(i).Item("Item") Then
                    myDr = ds.Tables("Openlotno").NewRow
                    myDr("Item") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Item")
                    myDr("Stcode") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Stcode")
                    myDr("Lotno") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotno")
                    'แก้ location แยก code ออก 69-12-13
                    myDr("Lotlocation") = Trim(myModule.myDsOpenLot.Tables("Openlotno").Rows(i).Item("Lotlocation").ToString.Split("=")(0))
                    myDr("Lotquan") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotquan")
                    myDr("Lotcost") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotcost")
                    myDr("Lotsumcost") = myModule.myDsOpenLot.Tables("Openlotno").Rows(i)("Lotsumcost")
                    ds.Tables("Openlotno").Rows.Add(myDr)
                End If
            Next

            ' Clear empties every table in myDsOpenLot, so it must come after the copy above.
            myDsOpenLot.Clear()
            If ds.Tables("Openlotno").Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables("Openlotno").Rows.Count - 1
                    If Me.TxtItem.Value <> ds.Tables("Openlotno").Rows(i).Item("Item") Then
                        myDr = myModule.myDsOpenLot.Tables("Openlotno").NewRow
                        myDr("Item") = ds.Tables("Openlotno").Rows(i)("Item")
                        myDr("Stcode") = ds.Tables("Openlotno").Rows(i)("Stcode")
                        myDr("Lotno") = ds.Tables("Openlotno").Rows(i)("Lotno")
                        'แก้ location แยก code ออก 69-12-13
                        myDr("Lotlocation") = Trim(ds.Tables("Openlotno").Rows(i).Item("Lotlocation").ToString.Split("=")(0))
                        myDr("Lotquan") = ds.Tables("Openlotno").Rows(i)("Lotquan")
                        myDr("Lotcost") = ds.Tables("Openlotno").Rows(i)("Lotcost")
                        myDr("Lotsumcost") = ds.Tables("Openlotno").Rows(i)("Lotsumcost")
                        myModule.myDsOpenLot.Tables("Openlotno").Rows.Add(myDr)
                    End If
                Next

                ' Grid rows with an empty lot or a quantity of 0 or less are not written. Location
                ' text such as "A01 = Shelf 1" is stored as "A01".
                For j As Integer = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(j, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(j, GridView.Columns("Lotquan")) > 0 Then
                            myDr = myModule.myDsOpenLot.Tables("Openlotno").NewRow
                            myDr("Item") = Me.TxtItem.Value
                            myDr("Stcode") = Me.TxtStcode.Text
                            myDr("Lotno") = GridView.GetRowCellValue(j, GridView.Columns("Lotno"))
                            'แก้ location แยก code ออก 69-12-13
                            myDr("Lotlocation") = Trim(GridView.GetRowCellValue(j, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                            myDr("Lotquan") = GridView.GetRowCellValue(j, GridView.Columns("Lotquan"))
                            myDr("Lotcost") = GridView.GetRowCellValue(j, GridView.Columns("Lotcost"))
                            myDr("Lotsumcost") = GridView.GetRowCellValue(j, GridView.Columns("Lotsumcost"))
                            myModule.myDsOpenLot.Tables("Openlotno").Rows.Add(myDr)
                        End If
                    End If
                Next
            Else
                ' No other items exist, so myDsOpenLot ends up holding only this item's grid rows.
                For j As Integer = 0 To GridView.RowCount - 1 '69-12-08
                    If Trim(GridView.GetRowCellValue(j, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(j, GridView.Columns("Lotquan")) > 0 Then
                            myDr = myModule.myDsOpenLot.Tables("Openlotno").NewRow
                            myDr("Item") = Me.TxtItem.Value
                            myDr("Stcode") = Me.TxtStcode.Text
                            myDr("Lotno") = GridView.GetRowCellValue(j, GridView.Columns("Lotno"))
                            'แก้ location แยก code ออก 69-12-13
                            myDr("Lotlocation") = Trim(GridView.GetRowCellValue(j, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                            myDr("Lotquan") = GridView.GetRowCellValue(j, GridView.Columns("Lotquan"))
                            myDr("Lotcost") = GridView.GetRowCellValue(j, GridView.Columns("Lotcost"))
                            myDr("Lotsumcost") = GridView.GetRowCellValue(j, GridView.Columns("Lotsumcost"))
                            myModule.myDsOpenLot.Tables("Openlotno").Rows.Add(myDr)
                        End If
                    End If
                Next
            End If
            ' Hands back the total quantity in A and the total amount in B.
            myFormParameterStrA = Me.TxtQuan.Value
            myFormParameterStrB = Me.TxtTotallotamount.Value
            Try '70-02-06
                ' C is converted to Decimal, and a value that cannot be converted becomes 0.
                myFormParameterStrC = CDec(myFormParameterStrC) 'ไม่มีตัวแปร  text
            Catch ex As Exception
                myFormParameterStrC = 0
            End Try

            ' The form closes before the connection does. The connection object is still
            ' referenced, so the close after it still runs.
            Me.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Zeroing every parameter tells the caller that nothing was chosen. F9 skips this reset.
        myFormParameterStrA = 0
        myFormParameterStrB = 0
        myFormParameterStrC = 0 '69-10-14
        myFormParameterStrD = 0 '69-10-14
        myFormParameterStrE = 0 '69-10-14
        Me.Close()
    End Sub
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' Form key previewing is turned off while the grid has focus, so Enter and the arrow keys
        ' reach the grid editor instead of being turned into Tab.
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        ' Key previewing is turned back on when focus leaves the grid, so the shortcuts in KeyDown
        ' work again.
        Me.KeyPreview = True
    End Sub
    Private Sub GridView_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim focusrow As Integer = 0
        Dim mChk As Boolean = False
        ' Only changes made while mChkLoop is True are checked. Cell writes made by Calcamount are
        ' skipped.
        If mChkLoop = True Then

            If e.Column.Name = "Lotno" Then

                ' The edited row is remembered so that focus can return to it after the walk below
                ' moves focus across all rows.
                focusrow = GridView.FocusedRowHandle
                GridView.MoveFirst()
                For t As Integer = 0 To GridView.RowCount - 1
                    ' Every row's lot is checked for a duplicate inside the grid, and the first
                    ' hit is reported.
                    If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        mChk = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = focusrow
                        ' The edited row's lot is blanked. This raises the event again with an
                        ' empty value, which both duplicate checks accept.
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    Else
                        GridView.MoveNext()
                    End If
                Next
                '************ใส่ตรงนี้
                GridView.MoveFirst()
                Dim xY As Integer
                For xY = 0 To GridView.RowCount - 1
                    ' Every row's lot is also checked against Stcard rows of other documents. Each
                    ' call opens its own connection.
                    If ChkDupLotno(Me.TxtStcode.Text, GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        mChk = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = focusrow
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    Else
                        GridView.MoveNext()

                    End If
                Next

            End If

            ' A change to quantity or cost recalculates the row total and the footer totals.
            If e.Column.Name = "Lotquan" Then Call Calcamount()
            If e.Column.Name = "Lotcost" Then Call Calcamount()
        End If

    End Sub
    Public Sub Calcamount()
        ' Turned off while this method writes cells, so CellValueChanged ignores its own writes.
        mChkLoop = False
        Dim mlotquan As Decimal = 0
        Dim mlotcost As Decimal = 0

        Try
            ' The cap applies only when Lotremain is above 0. Example: remain 5 and quantity 7
            ' give the warning and set the quantity to 0; with remain 0, no limit is checked.
            If GridView.GetFocusedRowCellValue("Lotremain") > 0 Then '70-01-19
                If GridView.GetFocusedRowCellValue("Lotremain") < GridView.GetFocusedRowCellValue("Lotquan") Then
                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' A quantity above the remaining stock is reset to 0, and the row total and the
                    ' footer totals are worked out again for it.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Lotquan"), 0)
                    ' The gate is turned back on before the recursive call, which turns it off
                    ' again while it writes.
                    mChkLoop = True
                    Calcamount()
                    Exit Sub '69-12-03
                End If
            End If
            mlotquan = GridView.GetFocusedRowCellValue("Lotquan")
            mlotcost = GridView.GetFocusedRowCellValue("Lotcost")
            ' Row total is cost times quantity rounded to 2 decimals. Example: cost 2.333 and
            ' quantity 3 give 6.999, stored as 7.00.
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotsumcost"), Math.Round(mlotcost * mlotquan, 2))
            ' The footer summaries are brought up to date before being read, so the text boxes get
            ' the new totals.
            GridView.UpdateTotalSummary()
            ' The quantity footer goes into TxtQuan and the amount footer into TxtTotallotamount.
            ' OKData passes both back to the caller.
            Me.TxtQuan.Value = Me.Lotquan.SummaryItem.SummaryValue
            Me.TxtTotallotamount.Value = Me.Lotsumcost.SummaryItem.SummaryValue
            mChkLoop = True '69-11-29

        Catch ex As Exception
            ' Errors, such as an empty cell that cannot be compared or converted, are shown with
            ' the general error message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The gate ends up True whether the method returned early, failed or finished.
            mChkLoop = True '69-11-29
        End Try
    End Sub
End Class
