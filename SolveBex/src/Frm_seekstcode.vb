' Lets the user search items by description, code or barcode, group or brand and list the matches
' in GridControl. A double-clicked row's Stcode and Stbarcode go back through the shared
' myFormParameterStrA and myFormParameterStrB before the form closes. The flag myCalcStockTotal
' picks one of two query families: with "N", SeekData and ShowSeekStlocation work out remaining
' quantities from Stcard movements plus Stcoderemain balances; otherwise SeekDataStockTotal and
' ShowSeekStocklocation read stored figures from Stocktotal and Stocklocation. ChkRemain switches
' between a price list and a remaining-stock list and decides which grid columns are visible. Each
' database routine rebuilds the shared myConn and myCmd for myDatabasetype 0 (OleDb), 1 (SQL
' Server) or 2 (MySQL), opens them with myStrConn and closes them again. Clicking a row fills
' GridControlLocation and LbRemainQuan with per-location quantities, and SetTempBlank empties both
' before each new search.
Imports MySql.Data.MySqlClient

Public Class Frm_seekstcode
    ''' <summary>
    ''' Prefix for every error box on this form; SetLanguage may replace it with the translated text
    ''' from an "MSG,ERR" line in the language file.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_seekstcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Language setup runs before ClearText, so translated labels are in place before the
        ' combos are filled and the form is shown.
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        'ตรวจสอบภาษา
        Call SetLanguage() 'ตรวจสอบภาษา
        ' ClearText queries the group and brand tables, so the form needs a working database
        ' connection on load.
        Call ClearText()
        ' Clearing both return slots means a form closed without a double-click hands back empty
        ' strings, not a value left over from an earlier lookup.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        '---------------
        If myWorkBranch = "Y" Then
            ChkRemain.Checked = False
            ChkRemain.Visible = False
        End If
        ' Sets the first column layout: the price list shows PriceB to PriceE, and the stock list
        ' shows Stremains, Instocks, Outstocks and Remainquan instead. ChkRemain_CheckedChanged
        ' keeps the layout in step when the box changes later.
        If ChkRemain.Checked = False Then
            GridView.Columns("Stremains").Visible = False
            GridView.Columns("Instocks").Visible = False
            GridView.Columns("Outstocks").Visible = False
            GridView.Columns("Remainquan").Visible = False
            GridView.Columns("PriceB").Visible = True
            GridView.Columns("PriceC").Visible = True
            GridView.Columns("PriceD").Visible = True
            GridView.Columns("PriceE").Visible = True
        Else
            GridView.Columns("Stremains").Visible = True
            GridView.Columns("Instocks").Visible = True
            GridView.Columns("Outstocks").Visible = True
            GridView.Columns("Remainquan").Visible = True
            GridView.Columns("PriceB").Visible = False
            GridView.Columns("PriceC").Visible = False
            GridView.Columns("PriceD").Visible = False
            GridView.Columns("PriceE").Visible = False
        End If
        '----------------
        If mySeekauto = "Y" Then
            Call SeekData()
        End If
        '--------------
    End Sub
    ' ตั้งภาษาจากไฟล์
    ' โดย Frmname.ns
    Public Sub SetLanguage()
        Dim oRead As System.IO.StreamReader
        Dim LineOfText As String
        Dim objName As String
        Dim objType As String
        Dim mFieldValue As String
        Dim aryList() As String

        '------------------------------------------------
        Dim mLanguageFileName As String
        ' Looks for a file named after the form, such as Language\Frm_seekstcode.ns under the
        ' program folder. Without that file the designer texts stay as they are.
        mLanguageFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        ' A missing file is not an error; the method just returns.
        If Not System.IO.File.Exists(mLanguageFileName) Then
            Exit Sub
        End If
        oRead = System.IO.File.OpenText(mLanguageFileName)
        Try
            ' Each line is comma separated: field 0 is a control-type tag and field 1 is the
            ' control name. The whole field array goes to the matching ShowLang helper, which
            ' reads the rest.
            LineOfText = oRead.ReadLine()
            While Not LineOfText Is Nothing
                ' A line needs at least two fields, because aryList(1) is read next.
                aryList = Split(LineOfText, ",")
                objType = Trim(aryList(0)) ' ประเภท เช่น Lable, Button เป็นต้น
                objName = Trim(aryList(1)) ' ชื่อของปุ่ม
                '-------------
                If objType = "LAB" Or objType = "BTN" Or objType = "CHB" Or objType = "TOT" Or objType = "GRB" Or objType = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, aryList) ' Lable, Button, CheckBox, TextboxOld, GroupBox
                End If
                If objType = "RBT" Then ' Radio Button
                    Call ShowLangRadio(Me, TabControl, aryList) ' RadioButton
                End If
                If objType = "CMB" Then ' comboBox
                    Call ShowLangCombo(Me, TabControl, aryList) ' ComboBox
                End If
                If objType = "FRM" Then
                    Call ShowLangForm(Me, aryList) ' Form
                End If
                If objType = "TST" Or objType = "TSP" Then
                    Call ShowLangToolStrip(Me, aryList) ' ToolStrip
                End If
                ' Grid captions go to GridView only when the name is exactly "GridView"; any other
                ' name is applied to GridViewLocation.
                If objType = "GRD" Then
                    If objName = "GridView" Then
                        Call ShowLangGrid(Me, GridView, aryList) ' GridView
                    Else
                        ShowLangGrid(Me, GridViewLocation, aryList)
                    End If

                End If
                ' ข้อความ Messagebox ในเรื่อง Error จะต้องมาก่อน
                If objType = "MSG" Then
                    ' Only the "ERR" message key is used, and it replaces mErrorMsg for every
                    ' later error box.
                    If aryList(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(aryList(1), aryList)
                    End If
                End If
                '------------
                LineOfText = oRead.ReadLine
                ' VB Trim turns Nothing into "", so both end of file and the first blank line end
                ' the loop. Lines after a blank line are never read.
                If Trim(LineOfText).Length = 0 Then Exit While
            End While

            ' The Finally block disposes the reader even when a helper throws partway through the
            ' file.
            oRead.Close()
        Finally
            If oRead IsNot Nothing Then
                oRead.Dispose()
            End If
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        ' Only "N" selects the movement-based search; any other value, not just "Y", selects the
        ' Stocktotal search.
        If myCalcStockTotal = "N" Then
            Call SeekData()
        Else
            Call SeekDataStockTotal()
        End If
    End Sub

    ''' <summary>
    ''' Builds one SELECT from ChkRemain and the checked radio button, fills table "Stcodemain" and
    ''' binds it to GridControl. In stock mode it then fills Remainquan for each row. Uses the
    ''' shared connection objects and the form's controls; it returns nothing.
    ''' </summary>
    Private Sub SeekData()
        Dim Strsql As String
        Dim mydataset As DataSet
        Dim myDatarow As DataRow
        Dim i, j As Integer
        Dim remaintotal As Decimal

        ' The wait cursor is reset in the Finally block, so it is restored on both the normal and
        ' the error path.
        Cursor.Current = Cursors.WaitCursor

        ' Empties the location grid and LbRemainQuan first, so a location breakdown from an
        ' earlier click never sits beside a new result list.
        Call SetTempBlank()
        ' Only the connection from this block is used below; the adapter and command are created
        ' again after the SQL is built.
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

        Strsql = ""
        LbRemainQuan.Text = ""
        ' The stock-mode queries group by item and return stock-in and stock-out totals from
        ' Stcard, the opening balance Stremains, and a zero Remainquan column that the loop after
        ' Fill overwrites.
        If ChkRemain.Checked Then ' สรุปจำนวนสินค้าคงเหลือ
            If RadioButton1.Checked = True Then
                ' ค้นจากรายละเอียด
                Strsql = " Select stcodemain.Stcode ,Stcodecount.Barcodeitem As Stbarcode,Stcodemain.Stdes,Stcodemain.Stcount,Stcodecount.PriceA,Stcoderemain.Stremains, "
                ' Sum(Stdcost*0) always yields 0, or NULL when Stdcost is NULL. It only gives the
                ' result a numeric Remainquan column to write into.
                Strsql = Strsql & " Sum(Stcard.Instock) As Instocks,Sum(Stcard.Outstock) As Outstocks,Sum(Stcodemain.Stdcost*0) As Remainquan   "
                Strsql = Strsql & " From ((stcodemain  LEFT OUTER JOIN Stcard ON stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN "
                Strsql = Strsql & " Stcodecount ON stcodemain.Stcode = Stcodecount.Stcode) "
                ' Stcoderemain is summed per Stcode inside the subquery before the join. Each
                ' item's balance then appears once per Stcard row, so the grouped Stremains is not
                ' multiplied by the number of movements.
                Strsql = Strsql & " LEFT OUTER JOIN  (Select Stcode, SUM(stcoderemain.Stremain) As Stremains From Stcoderemain "
                Strsql = Strsql & " Group by stcoderemain.Stcode) Stcoderemain on Stcoderemain.Stcode = stcodemain.Stcode "
                ' SqlValue doubles quotes in the typed text, and the text is wrapped in % on both
                ' sides, so it matches anywhere in Stdes. Stitem = 1 keeps one Stcodecount row per
                ' item.
                Strsql = Strsql & " Where (Stcodemain.Stdes Like '%" & SqlValue(TxtSeek.Text) & "%')  And Stcodecount.Stitem =1  "
                Strsql = Strsql & " Group by Stcodemain.Stcode ,Stcodecount.Barcodeitem ,Stcodemain.Stdes,Stcodemain.Stcount,Stcodecount.PriceA,Stcoderemain.Stremains "
                Strsql = Strsql & " Order By Stcodemain.Stcode "

            End If
            If RadioButton2.Checked Then
                ' ค้นจากรหัสสินค้า
                Strsql = " Select stcodemain.Stcode ,Stcodecount.Barcodeitem As Stbarcode,Stcodemain.Stdes,Stcodemain.Stcount,Stcodecount.PriceA,Stcoderemain.Stremains, "
                Strsql = Strsql & " Sum(Stcard.Instock) As Instocks,Sum(Stcard.Outstock) As Outstocks,Sum(Stcodemain.Stdcost*0) As Remainquan   "
                Strsql = Strsql & " From ((stcodemain  LEFT OUTER JOIN Stcard ON stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN "
                Strsql = Strsql & " Stcodecount ON stcodemain.Stcode = Stcodecount.Stcode) "
                Strsql = Strsql & " LEFT OUTER JOIN  (Select Stcode, SUM(stcoderemain.Stremain) As Stremains From Stcoderemain "
                Strsql = Strsql & " Group by stcoderemain.Stcode) Stcoderemain on Stcoderemain.Stcode = stcodemain.Stcode "
                ' A code search matches the text against either the item code or the main barcode
                ' column.
                Strsql = Strsql & " Where (Stcodemain.Stcode Like '%" & SqlValue(TxtSeek.Text) & "%' "
                Strsql = Strsql & " Or Stcodemain.Stbarcode Like '%" & SqlValue(TxtSeek.Text) & "%')  And Stcodecount.Stitem =1  "
                Strsql = Strsql & " Group by Stcodemain.Stcode ,Stcodecount.Barcodeitem ,Stcodemain.Stdes,Stcodemain.Stcount,Stcodecount.PriceA,Stcoderemain.Stremains "
                Strsql = Strsql & " Order By Stcodemain.Stcode "


            End If
            If RadioButton3.Checked Then
                ' ค้นจากกลุ่ม
                Strsql = " Select stcodemain.Stcode ,Stcodecount.Barcodeitem As Stbarcode,Stcodemain.Stdes,Stcodemain.Stcount,Stcodecount.PriceA,Stcoderemain.Stremains, "
                Strsql = Strsql & " Sum(Stcard.Instock) As Instocks,Sum(Stcard.Outstock) As Outstocks,Sum(Stcodemain.Stdcost*0) As Remainquan   "
                Strsql = Strsql & " From ((stcodemain  LEFT OUTER JOIN Stcard ON stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN "
                Strsql = Strsql & " Stcodecount ON stcodemain.Stcode = Stcodecount.Stcode) "
                Strsql = Strsql & " LEFT OUTER JOIN  (Select Stcode, SUM(stcoderemain.Stremain) As Stremains From Stcoderemain "
                Strsql = Strsql & " Group by stcoderemain.Stcode) Stcoderemain on Stcoderemain.Stcode = stcodemain.Stcode "
                ' Group and brand searches compare exactly against the code that GetStgroupcode or
                ' GetBrandcode cuts from the combo text; TxtSeek is ignored.
                Strsql = Strsql & " Where (Stcodemain.Stgroupcode ='" & SqlValue(GetStgroupcode()) & "')  And Stcodecount.Stitem =1  "
                Strsql = Strsql & " Group by Stcodemain.Stcode ,Stcodecount.Barcodeitem ,Stcodemain.Stdes,Stcodemain.Stcount,Stcodecount.PriceA,Stcoderemain.Stremains "
                Strsql = Strsql & " Order By Stcodemain.Stcode "

            End If

            If RadioButton4.Checked Then
                ' ค้นจากยี่ห้อ
                Strsql = " Select stcodemain.Stcode ,Stcodecount.Barcodeitem As Stbarcode,Stcodemain.Stdes,Stcodemain.Stcount,Stcodecount.PriceA,Stcoderemain.Stremains, "
                Strsql = Strsql & " Sum(Stcard.Instock) As Instocks,Sum(Stcard.Outstock) As Outstocks,Sum(Stcodemain.Stdcost*0) As Remainquan   "
                Strsql = Strsql & " From ((stcodemain  LEFT OUTER JOIN Stcard ON stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN "
                Strsql = Strsql & " Stcodecount ON stcodemain.Stcode = Stcodecount.Stcode) "
                Strsql = Strsql & " LEFT OUTER JOIN  (Select Stcode, SUM(stcoderemain.Stremain) As Stremains From Stcoderemain "
                Strsql = Strsql & " Group by stcoderemain.Stcode) Stcoderemain on Stcoderemain.Stcode = stcodemain.Stcode "
                Strsql = Strsql & " Where (Stcodemain.Brandcode ='" & SqlValue(GetBrandcode()) & "')  And Stcodecount.Stitem =1  "
                Strsql = Strsql & " Group by Stcodemain.Stcode ,Stcodecount.Barcodeitem ,Stcodemain.Stdes,Stcodemain.Stcount,Stcodecount.PriceA,Stcoderemain.Stremains "
                Strsql = Strsql & " Order By Stcodemain.Stcode "

            End If
        Else
            ' The price list reads View_stcode and shows Usecount under the name Stcount; no stock
            ' sums are computed.
            If RadioButton1.Checked = True Then
                ' ค้นจากรายละเอียด
                Strsql = "Select Stcode,Barcodeitem As Stbarcode,Stdes,Usecount As Stcount,PriceA,PriceB,PriceC,PriceD,PriceE From View_stcode "
                Strsql = Strsql & "Where Stdes Like '%" & SqlValue(TxtSeek.Text) & "%'  And Stitem =1 Order By Stcode"
            End If
            If RadioButton2.Checked Then
                ' ค้นจากรหัสสินค้า
                Strsql = "Select Stcode,Barcodeitem As Stbarcode,Stdes,Usecount As Stcount,PriceA,PriceB,PriceC,PriceD,PriceE From View_stcode "
                ' Unlike the other three searches, this one has no Stitem = 1 filter. An item with
                ' several barcode rows appears once per row, ordered by Stcode and then Stitem.
                Strsql = Strsql & "Where (Stcode Like '%" & SqlValue(TxtSeek.Text) & "%' Or Barcodeitem Like '%" & SqlValue(TxtSeek.Text) & "%') Order By Stcode,Stitem"
            End If
            If RadioButton3.Checked Then
                ' ค้นจากกลุ่ม
                Strsql = "Select Stcode,Barcodeitem As Stbarcode,Stdes,Usecount As Stcount,PriceA,PriceB,PriceC,PriceD,PriceE From View_stcode "
                Strsql = Strsql & "Where Stgroupcode ='" & SqlValue(GetStgroupcode()) & "' And Stitem =1 Order By Stcode"
            End If

            If RadioButton4.Checked Then
                ' ค้นจากยี่ห้อ
                Strsql = "Select Stcode,Barcodeitem As Stbarcode,Stdes,Usecount As Stcount,PriceA,PriceB,PriceC,PriceD,PriceE From View_stcode "
                Strsql = Strsql & "Where Brandcode ='" & SqlValue(GetBrandcode()) & "' And Stitem =1 Order By Stcode"
            End If
        End If

        ' An open connection is closed before the connection string is set, since the string
        ' cannot be changed while the connection is open.
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Strsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Strsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Strsql, myConn)
            End Select

            mydataset = New DataSet

            ' A 420-second timeout, because the grouped stock query scans all of Stcard.
            myAdapter.SelectCommand.CommandTimeout = 420
            myAdapter.Fill(mydataset, "Stcodemain")

            ' The table is bound before the Remainquan loop. Changes to the bound DataTable show
            ' in the grid through the binding, so binding first is safe.
            GridControl.DataSource = mydataset.Tables("Stcodemain")
            ' In price mode there is nothing to compute. Exit Sub inside Try still runs Finally
            ' and resets the cursor.
            If ChkRemain.Checked = False Then
                myConn.Close()
                Exit Sub
            Else
                '' คำนวณว่ายกมาเท่าไหร่
                For i = 0 To mydataset.Tables("Stcodemain").Rows.Count - 1
                    Dim IstR As Decimal = 0
                    Dim InS As Decimal = 0
                    Dim OuS As Decimal = 0
                    ' NULL sums, from items with no movements or no opening balance, count as 0.
                    If Not IsDBNull(mydataset.Tables("Stcodemain").Rows(i).Item("Stremains")) Then IstR = mydataset.Tables("Stcodemain").Rows(i).Item("Stremains")
                    If Not IsDBNull(mydataset.Tables("Stcodemain").Rows(i).Item("Instocks")) Then InS = mydataset.Tables("Stcodemain").Rows(i).Item("Instocks")
                    If Not IsDBNull(mydataset.Tables("Stcodemain").Rows(i).Item("Outstocks")) Then OuS = mydataset.Tables("Stcodemain").Rows(i).Item("Outstocks")
                    ' Remaining = opening balance + stock in - stock out; for example Stremains
                    ' 10, Instocks 5 and Outstocks 3 give Remainquan 12.
                    mydataset.Tables("Stcodemain").Rows(i).Item("Remainquan") = IstR + InS - OuS
                Next

            End If

            myConn.Close()

        Catch ex As Exception
            ' Errors from connecting, querying or converting are shown with the (possibly
            ' translated) prefix, and the grid keeps whatever it had before.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Used when myCalcStockTotal is not "N". In stock mode it reads the stored
    ''' Stocktotal.Totalquan as Remainquan rather than adding movements, so there is no loop after
    ''' Fill. The price-mode SQL matches SeekData.
    ''' </summary>
    Private Sub SeekDataStockTotal()
        Dim Strsql As String
        Dim mydataset As DataSet
        Dim myDatarow As DataRow
        Dim i, j As Integer

        Cursor.Current = Cursors.WaitCursor

        Call SetTempBlank()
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

        Strsql = ""
        LbRemainQuan.Text = ""
        ' These queries return no Stbarcode, Stremains, Instocks or Outstocks columns.
        ' ChkRemain_CheckedChanged hides those columns when this mode is active.
        If ChkRemain.Checked Then ' สรุปจำนวนสินค้าคงเหลือ
            If RadioButton1.Checked = True Then
                ' ค้นจากรายละเอียด
                Strsql = " SELECT View_stcode.Stcode,View_stcode.Stdes,View_stcode.Stcount,View_stcode.PriceA,View_stcode.PriceB,View_stcode.PriceC,View_stcode.PriceD,View_stcode.PriceE,Stocktotal.Totalquan As Remainquan  "
                Strsql = Strsql & " FROM View_stcode LEFT OUTER JOIN Stocktotal On View_stcode.Stcode =  Stocktotal.Stcode"
                Strsql = Strsql & " Where View_stcode.Stitem = 1 And View_stcode.Stdes Like '%" & SqlValue(TxtSeek.Text) & "%' "
                Strsql = Strsql & " Order By View_stcode.Stcode "
            End If
            If RadioButton2.Checked = True Then
                ' ค้นจากรหัสสินค้า
                Strsql = " SELECT View_stcode.Stcode,View_stcode.Stdes,View_stcode.Stcount,View_stcode.PriceA,View_stcode.PriceB,View_stcode.PriceC,View_stcode.PriceD,View_stcode.PriceE,Stocktotal.Totalquan As Remainquan  "
                Strsql = Strsql & " FROM View_stcode LEFT OUTER JOIN Stocktotal On View_stcode.Stcode =  Stocktotal.Stcode"
                ' Here the code search checks Stcode only, not the barcode as SeekData does.
                Strsql = Strsql & " Where View_stcode.Stitem = 1 And View_stcode.Stcode Like '%" & SqlValue(TxtSeek.Text) & "%' "
                Strsql = Strsql & " Order By View_stcode.Stcode "
            End If
            If RadioButton3.Checked = True Then
                ' ค้นจากกลุ่มสิ้นค้า
                Strsql = " SELECT View_stcode.Stcode,View_stcode.Stdes,View_stcode.Stcount,View_stcode.PriceA,View_stcode.PriceB,View_stcode.PriceC,View_stcode.PriceD,View_stcode.PriceE,Stocktotal.Totalquan As Remainquan  "
                Strsql = Strsql & " FROM View_stcode LEFT OUTER JOIN Stocktotal On View_stcode.Stcode =  Stocktotal.Stcode"
                Strsql = Strsql & " Where View_stcode.Stitem = 1 And View_stcode.Stgroupcode  = '" & SqlValue(GetStgroupcode()) & "' "
                Strsql = Strsql & " Order By View_stcode.Stcode "
            End If

            If RadioButton4.Checked = True Then
                ' ค้นจากยี่ห้อ
                Strsql = " SELECT View_stcode.Stcode,View_stcode.Stdes,View_stcode.Stcount,View_stcode.PriceA,View_stcode.PriceB,View_stcode.PriceC,View_stcode.PriceD,View_stcode.PriceE,Stocktotal.Totalquan As Remainquan  "
                Strsql = Strsql & " FROM View_stcode LEFT OUTER JOIN Stocktotal On View_stcode.Stcode =  Stocktotal.Stcode"
                Strsql = Strsql & " Where View_stcode.Stitem = 1 And View_stcode.Brandcode  = '" & SqlValue(GetBrandcode()) & "' "
                Strsql = Strsql & " Order By View_stcode.Stcode "
            End If
        Else
            If RadioButton1.Checked = True Then
                ' ค้นจากรายละเอียด
                Strsql = "Select Stcode,Barcodeitem As Stbarcode,Stdes,Usecount As Stcount,PriceA,PriceB,PriceC,PriceD,PriceE From View_stcode "
                Strsql = Strsql & "Where Stdes Like '%" & SqlValue(TxtSeek.Text) & "%'  And Stitem =1 Order By Stcode"
            End If
            If RadioButton2.Checked Then
                ' ค้นจากรหัสสินค้า
                Strsql = "Select Stcode,Barcodeitem As Stbarcode,Stdes,Usecount As Stcount,PriceA,PriceB,PriceC,PriceD,PriceE From View_stcode "
                Strsql = Strsql & "Where (Stcode Like '%" & SqlValue(TxtSeek.Text) & "%' Or Barcodeitem Like '%" & SqlValue(TxtSeek.Text) & "%') Order By Stcode,Stitem"
            End If
            If RadioButton3.Checked Then
                ' ค้นจากกลุ่ม
                Strsql = "Select Stcode,Barcodeitem As Stbarcode,Stdes,Usecount As Stcount,PriceA,PriceB,PriceC,PriceD,PriceE From View_stcode "
                Strsql = Strsql & "Where Stgroupcode ='" & SqlValue(GetStgroupcode()) & "' And Stitem =1 Order By Stcode"
            End If

            If RadioButton4.Checked Then
                ' ค้นจากยี่ห้อ
                Strsql = "Select Stcode,Barcodeitem As Stbarcode,Stdes,Usecount As Stcount,PriceA,PriceB,PriceC,PriceD,PriceE From View_stcode "
                Strsql = Strsql & "Where Brandcode ='" & SqlValue(GetBrandcode()) & "' And Stitem =1 Order By Stcode"
            End If
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Strsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Strsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Strsql, myConn)
            End Select

            mydataset = New DataSet

            myAdapter.SelectCommand.CommandTimeout = 420
            myAdapter.Fill(mydataset, "Stcodemain")

            ' The binding is all this method does with the result; unlike SeekData, nothing is
            ' computed afterwards.
            GridControl.DataSource = mydataset.Tables("Stcodemain")
            myConn.Close()
            Exit Sub

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Resets the search to description mode. It also reloads both combos from the database, so F4
    ''' and the clear button pick up new groups and brands.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Text = ""
        TxtSeek.Visible = True
        ' SetStgroupcode and SetBrandcode each select their first entry, so a group or brand
        ' search right after a clear uses the first code in sort order.
        Call SetStgroupcode()
        Call SetBrandcode()
        ' Checking RadioButton1 raises its CheckedChanged handler only if it was not already
        ' checked; that handler hides the group and brand controls.
        RadioButton1.Checked = True
        LbRemainQuan.Text = ""
        TxtSeek.Focus()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' On an empty grid the form closes with the return slots still empty, as set in Load.
        If GridView.RowCount > 0 Then
            ' The calling code reads these shared values after this form closes. Stbarcode comes
            ' from the focused row, so which barcode is returned depends on which row of the item
            ' was clicked.
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Stcode")
            myFormParameterStrB = GridView.GetFocusedRowCellValue("Stbarcode")
        End If
        Me.Close()
    End Sub


    Private Sub Frm_seekstcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim MyFrm As Frm_language

        ' Enter and Down move focus forward and Up moves it back by sending Tab or Shift+Tab
        ' keystrokes, so the form is navigated field by field.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            Exit Sub
        End If
        ' F4, F7 and F9 repeat the Clear, Seek and Exit actions; F7 follows the same
        ' myCalcStockTotal choice as BtnSeek.
        If e.KeyCode = Keys.F4 Then
            Call ClearText()
        End If
        If e.KeyCode = Keys.F7 Then
            If myCalcStockTotal = "N" Then
                Call SeekData()
            Else
                Call SeekDataStockTotal()
            End If
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        ' Ctrl+L writes this form's name into myFormParameterStrA, the same slot that returns the
        ' chosen code, and clears it again once the language dialog closes.
        ' Nothing happens when myVersion is "SS".
        If e.Control = True And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then
                Exit Sub
            End If
            myFormParameterStrA = Me.Name
            MyFrm = New Frm_language()
            If myFormSize = "ORG" Then MyFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then MyFrm.StartPosition = FormStartPosition.CenterScreen
            MyFrm.ShowDialog()
            MyFrm.Dispose()
            myFormParameterStrA = ""
            Exit Sub
        End If

    End Sub

    Private Sub Frm_seekstcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled, so it adds no character or sound after KeyDown has already
        ' turned it into a Tab.
        If e.KeyChar = ControlChars.Cr Then e.Handled = True
    End Sub

    Private Sub BtnRefreshstgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshstgroup.Click
        Call SetStgroupcode()
    End Sub
    ''' <summary>
    ''' Fills ComboStgroupcode with "code = description" entries from Stgroupcode, sorted by code.
    ''' GetStgroupcode depends on that " = " format to get the code back.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim myStrSqlstgroup As String = ""
        Dim mySqldrStgroup As MySqlDataReader
        Dim myCmdStgroup As MySqlCommand
        Dim myAdapterStgroup As MySqlDataAdapter

        ' The second Select Case below replaces myConn again, so the connection from this block is
        ' never opened; myCmd from this block is the one used.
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

        ' ปัจจุบัน 
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Stgroupcode and Stgroupdes are the only columns read from the result.
            myStrSqlstgroup = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSqlstgroup
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' The combo is cleared only after the query has run, so a failed connect or query
            ' leaves the old list in place.
            ComboStgroupcode.Items.Clear()
            Do While mySqldr.Read

                ' A NULL description is joined as an empty string by VB's & operator, giving "A01
                ' = ".
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))


            Loop
            mySqldr.Close()
            myConn.Close()
            ' Selecting index 0 gives the group search a code as soon as the list is loaded; an
            ' empty table leaves the combo with no selection, and GetStgroupcode then returns "".
            If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Returns the text before the first "=" in the combo, minus the space that comes before it. A
    ''' text with no "=", or with "=" only as its last character, gives "".
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim mPos As Integer = 0
        Dim mFieldValue As String = ""

        ' The loop runs from the end toward the start and overwrites mFieldValue at each "=", so
        ' the last write, and the result, comes from the first "=". The last character is never
        ' examined.
        For mPos = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, mPos, 1) = "=" Then
                ' For "A01 = Food" the "=" is at position 5, so Mid(text, 1, 3) gives "A01". A
                ' code that contains "=" itself would be cut at that character.
                mFieldValue = Mid(ComboStgroupcode.Text, 1, mPos - 2) ' -2 เนื่องจากคาร์ยอแคร์เตอร์จะมี ช่องว่าง และ = อยู่ เวลาตัดต้องตัด 2 หลัก
            End If
        Next mPos
        Return (mFieldValue)
    End Function

    Private Sub BtnRefreshBrand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshBrand.Click
        Call SetBrandcode()
    End Sub
    ''' <summary>
    ''' Same steps as SetStgroupcode, for the Brandcode table and ComboBrandcode. Its output is read
    ''' back by GetBrandcode.
    ''' </summary>
    Private Sub SetBrandcode()
        Dim myStrSqlBrand As String = ""
        Dim mySqldrBrand As MySqlDataReader
        Dim myCmdBrand As MySqlCommand
        Dim myAdapterBrand As MySqlDataAdapter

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

        ' ปัจจุบัน 
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myStrSqlBrand = "Select * From Brandcode Order by Brandcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSqlBrand
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboBrandcode.Items.Clear()
            Do While mySqldr.Read

                ' The " = " separator must match what GetBrandcode looks for; changing it here
                ' breaks brand searches.
                ComboBrandcode.Items.Add(mySqldr.Item("Brandcode") & " = " & mySqldr.Item("Branddes"))


            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboBrandcode.Items.Count > 0 Then ComboBrandcode.SelectedIndex = 0
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Same parsing as GetStgroupcode: "B7 = Acme" gives "B7".
    ''' </summary>
    Public Function GetBrandcode() As String
        Dim mPos As Integer = 0
        Dim mFieldValue As String = ""

        For mPos = ComboBrandcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboBrandcode.Text, mPos, 1) = "=" Then
                mFieldValue = Mid(ComboBrandcode.Text, 1, mPos - 2) ' -2 เนื่องจากคาร์ยอแคร์เตอร์จะมี ช่องว่าง และ = อยู่ เวลาตัดต้องตัด 2 หลัก
            End If
        Next mPos
        Return (mFieldValue)
    End Function


    ''' <summary>
    ''' Description and code searches use the text box. The group and brand controls are hidden, but
    ''' their selections stay for the next time.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        TxtSeek.Visible = True
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshstgroup.Visible = False
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        TxtSeek.Visible = True
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshstgroup.Visible = False
    End Sub

    ''' <summary>
    ''' A group search swaps the text box for the group combo and its refresh button; SeekData then
    ''' ignores TxtSeek.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        TxtSeek.Visible = False
        LbStgroupcode.Visible = True
        LbBrandcode.Visible = False
        ComboStgroupcode.Visible = True
        ComboBrandcode.Visible = False
        BtnRefreshstgroup.Visible = True
        BtnRefreshBrand.Visible = False
    End Sub

    ''' <summary>
    ''' The brand search shows only the brand combo and its refresh button.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        TxtSeek.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = True
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = True
        BtnRefreshstgroup.Visible = False
        BtnRefreshBrand.Visible = True
    End Sub
  
    Private Sub GridView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.Click
        If GridView.RowCount > 0 Then
            ' The location breakdown follows the same myCalcStockTotal choice as the main search,
            ' so the two grids come from the same kind of data.
            If myCalcStockTotal = "N" Then
                ShowSeekStlocation(GridView.GetFocusedRowCellValue("Stcode"))
            Else
                ShowSeekStocklocation(GridView.GetFocusedRowCellValue("Stcode"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' For one item, builds a row for each location with stock in - stock out + opening balance,
    ''' binds the nonzero rows to GridControlLocation, and shows their sum in LbRemainQuan. It runs
    ''' two queries per location, so its cost grows with the number of locations.
    ''' </summary>
    Private Sub ShowSeekStlocation(ByVal SeekCode As String)
        Dim strsql As String
        Dim mydataset As DataSet
        Dim mydataTableRun As DataRow
        Dim mTotal, mInstock, mOutstock, mRemainstock, mStremain As Decimal
        Dim i As Integer
        Dim mForeColor As Drawing.Color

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
        Try
            ' An empty code returns before any connection is opened; the location grid keeps what
            ' it had.
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Quan and Stcodelocation are selected as copies of Locationcode only so the table has
            ' those two columns; both are overwritten for each row in the loop below.
            strsql = "Select  Locationcode,Locationdes, Locationcode As Quan,Locationcode As Stcodelocation  From Locationcode Order By Locationcode "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strsql, myConn)
            End Select
            mydataset = New DataSet
            myAdapter.Fill(mydataset, "Locationcode")
            '------------
            mTotal = 0
            ' Deleting a row inside this index loop does not shift the indexes. Fill accepts its
            ' rows, so Delete only marks them Deleted and they stay in the Rows collection.
            For i = 0 To mydataset.Tables("Locationcode").Rows.Count - 1

                ' An aggregate without GROUP BY always returns one row; with no matching movements
                ' both sums are NULL and stay 0 below.
                strsql = "Select Sum(Instock) As Instocks, Sum(Outstock) As Outstocks From Stcard Where Stcode='" & SqlValue(SeekCode) & "' "
                strsql = strsql & " And Locationcode ='" & SqlValue(mydataset.Tables("Locationcode").Rows(i).Item("Locationcode").ToString()) & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mInstock = 0
                mOutstock = 0
                ' Read is called before HasRows is checked; HasRows depends only on whether the
                ' query returned rows, so the order does not change the result.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Instocks")) Then mInstock = mySqldr.Item("Instocks")
                    If Not IsDBNull(mySqldr.Item("Outstocks")) Then mOutstock = mySqldr.Item("Outstocks")
                End If
                mySqldr.Close()
                '-----------
                mStremain = 0
                ' Only the first Stcoderemain row for this item and location is read; with none,
                ' the opening balance stays 0.
                strsql = "Select  * From  Stcoderemain  Where Stcode ='" & SqlValue(SeekCode) & "' And Locationcode ='" & SqlValue(mydataset.Tables("Locationcode").Rows(i).Item("Locationcode").ToString()) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' The reader must be closed before the next query runs on the same connection,
                ' which is why each query closes mySqldr before the next one starts.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Stremain")) Then
                        mStremain = mySqldr.Item("Stremain")
                    End If
                End If
                mySqldr.Close()
                '-------------
                mRemainstock = 0
                ' For example, in 20, out 8 and opening balance 3 give 15 for this location, which
                ' is added to mTotal.
                mRemainstock = mInstock - mOutstock + mStremain
                mTotal = mTotal + mRemainstock
                ' The quantity is written before the zero test, so a zero row is marked deleted
                ' with its values still filled in.
                mydataset.Tables("Locationcode").Rows(i).Item("Stcodelocation") = SeekCode
                mydataset.Tables("Locationcode").Rows(i).Item("Quan") = mRemainstock
                ' A row marked Deleted is left out of the table's default view, so the grid lists
                ' only locations with a nonzero balance. Zero rows add nothing to mTotal.
                If mRemainstock = 0 Then mydataset.Tables("Locationcode").Rows(i).Delete()
            Next
            '----------------
            GridControlLocation.DataSource = mydataset.Tables("Locationcode")
            ' The format gives thousands separators and two decimals: 1234.5 shows as "1,234.50"
            ' and 0 as "0.00".
            LbRemainQuan.Text = Format(mTotal, "#,###,##0.00")
            ' A negative total is shown in red and any other total in blue; ShowSeekStocklocation
            ' uses the same colours.
            If mTotal < 0 Then
                LbRemainQuan.ForeColor = System.Drawing.Color.Red
            Else
                LbRemainQuan.ForeColor = System.Drawing.Color.Blue
            End If
            Me.GridViewLocation.MoveFirst()

            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Stocktotal-mode breakdown: lists the stored Stocklocation quantities for one item, one row
    ''' per location that has a Stocklocation row and a matching Locationcode, with no filter on
    ''' zero quantities.
    ''' </summary>
    Private Sub ShowSeekStocklocation(ByVal SeekCode As String)
        Dim strsql As String
        Dim mydataset As DataSet
        Dim mydataTableRun As DataRow
        Dim mRemainstock, mRemainAll As Decimal
        Dim i As Integer
        Dim mForeColor As Drawing.Color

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

        mRemainAll = 0
        Try

            ' As in ShowSeekStlocation, an empty code leaves before the connection is opened.
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' An inner join written as a comma join with the match in WHERE: a Stocklocation row
            ' whose location code is missing from Locationcode is left out.
            strsql = " SELECT Stocklocation.Stcode As Stcodelocation,Stocklocation.Locationcode,Locationcode.Locationdes , Stocklocation.Quan "
            strsql = strsql & " FROM Stocklocation,Locationcode  "
            strsql = strsql & " Where Stocklocation.Locationcode = Locationcode.Locationcode And Stocklocation.Stcode = '" & SqlValue(SeekCode) & "' "
            strsql = strsql & " Order By Stocklocation.Stcode,Stocklocation.Locationcode"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strsql, myConn)
            End Select
            mydataset = New DataSet
            myAdapter.Fill(mydataset, "Locationcode")

            ' The grid is bound before the total is worked out, so the rows show even if the total
            ' step throws.
            GridControlLocation.DataSource = mydataset.Tables("Locationcode")

            '-----------------
            If ChkRemain.Checked = True Then
                ' In stock mode the label repeats the focused row's Remainquan from Stocktotal,
                ' which can differ from the sum of the location rows; NULL, for items with no
                ' Stocktotal row, shows as 0.
                If IsDBNull(GridView.GetFocusedRowCellValue("Remainquan")) Then
                    mRemainAll = 0
                Else
                    mRemainAll = GridView.GetFocusedRowCellValue("Remainquan")
                End If
                LbRemainQuan.Text = Format(mRemainAll, "#,###,##0.00")
            Else
                mRemainAll = 0
                ' In price mode there is no Remainquan column, so the total is the sum of Quan:
                ' locations holding 4 and -1 give 3.
                For i = 0 To mydataset.Tables("Locationcode").Rows.Count - 1

                    mRemainAll = mRemainAll + mydataset.Tables("Locationcode").Rows(i).Item("Quan")


                Next
                LbRemainQuan.Text = Format(mRemainAll, "#,###,##0.00")
            End If
            ' The colour follows whichever total was chosen above.
            If mRemainAll < 0 Then
                LbRemainQuan.ForeColor = System.Drawing.Color.Red
            Else
                LbRemainQuan.ForeColor = System.Drawing.Color.Blue
            End If

            Me.GridViewLocation.MoveFirst()

            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Gives GridControlLocation a table with the same four columns the location methods use, but
    ''' filtered to the location code 'BLANK', and clears LbRemainQuan. Called at the start of each
    ''' search so old location results never stay beside new search results.
    ''' </summary>
    Private Sub SetTempBlank() ' Set
        Dim strsql As String
        Dim mydataset As DataSet
        '------------
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        ' The fixed code 'BLANK' is the only filter, so the grid keeps its column shape and shows
        ' only a location that has that code.
        strsql = "Select  Locationcode,Locationdes, Locationcode As Quan,Locationcode As Stcodelocation  From Locationcode Where  Locationcode = 'BLANK'  Order By Locationcode "
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strsql, myConn)
            End Select

            mydataset = New DataSet
            myAdapter.Fill(mydataset, "Locationcode")


            ' Replacing DataSource drops any earlier location rows; MoveFirst then puts the focus
            ' on the first row, if there is one.
            GridControlLocation.DataSource = mydataset.Tables("Locationcode")
            Me.GridViewLocation.MoveFirst()
            LbRemainQuan.Text = ""
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            ' Finally closes the connection on both paths, including after the Exit Sub in the Try
            ' block.
            myConn.Close()
        End Try

    End Sub

    ' ค่าที่จะใส่ในคำสั่ง SQL ระหว่างเครื่องหมาย '
    Private Function SqlValue(ByVal mValue As String) As String
        ' Nothing becomes "", so a missing value is inserted as an empty string literal.
        If mValue Is Nothing Then Return ""
        ' For MySQL, where a backslash is an escape character in string literals, backslashes are
        ' doubled first, so "a\b" goes in as "a\\b".
        If myDatabasetype = 2 Then mValue = mValue.Replace("\", "\\")
        ' Each single quote is doubled for the quoted literal: "O'Neil" becomes "O''Neil". The
        ' result is meant only for use between the quotes already written into the SQL.
        Return mValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Resets the column layout for the new mode, then reloads the grid so its data matches the
    ''' columns. Each branch sets both the shown and the hidden columns.
    ''' </summary>
    Private Sub ChkRemain_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkRemain.CheckedChanged
        ' In movement mode, the stock list shows PriceA with the four stock columns; the price
        ' list shows barcode and PriceA to PriceE.
        If myCalcStockTotal = "N" Then
            If Me.ChkRemain.Checked = False Then
                GridView.Columns("Stremains").Visible = False
                GridView.Columns("Instocks").Visible = False
                GridView.Columns("Outstocks").Visible = False
                GridView.Columns("Remainquan").Visible = False
                GridView.Columns("Stbarcode").Visible = True
                GridView.Columns("PriceA").Visible = True
                GridView.Columns("PriceB").Visible = True
                GridView.Columns("PriceC").Visible = True
                GridView.Columns("PriceD").Visible = True
                GridView.Columns("PriceE").Visible = True
            Else
                GridView.Columns("Stbarcode").Visible = False
                GridView.Columns("PriceA").Visible = True
                GridView.Columns("PriceB").Visible = False
                GridView.Columns("PriceC").Visible = False
                GridView.Columns("PriceD").Visible = False
                GridView.Columns("PriceE").Visible = False
                GridView.Columns("Remainquan").Visible = True
                GridView.Columns("Outstocks").Visible = True
                GridView.Columns("Instocks").Visible = True
                GridView.Columns("Stremains").Visible = True
            End If
        End If
        ' In Stocktotal mode the stock list shows only PriceA and Remainquan, because
        ' SeekDataStockTotal returns no Stremains, Instocks or Outstocks. A myCalcStockTotal other
        ' than "N" or "Y" leaves the layout unchanged.
        If myCalcStockTotal = "Y" Then
            If Me.ChkRemain.Checked = False Then
                GridView.Columns("Stremains").Visible = False
                GridView.Columns("Instocks").Visible = False
                GridView.Columns("Outstocks").Visible = False
                GridView.Columns("Remainquan").Visible = False
                GridView.Columns("Stbarcode").Visible = True
                GridView.Columns("PriceA").Visible = True
                GridView.Columns("PriceB").Visible = True
                GridView.Columns("PriceC").Visible = True
                GridView.Columns("PriceD").Visible = True
                GridView.Columns("PriceE").Visible = True
            Else
                GridView.Columns("Stbarcode").Visible = False
                GridView.Columns("PriceB").Visible = False
                GridView.Columns("PriceC").Visible = False
                GridView.Columns("PriceD").Visible = False
                GridView.Columns("PriceE").Visible = False
                GridView.Columns("Remainquan").Visible = True
                GridView.Columns("Outstocks").Visible = False
                GridView.Columns("Instocks").Visible = False
                GridView.Columns("Stremains").Visible = False
                GridView.Columns("PriceA").Visible = True
            End If
        End If
        ' Switching to description search before the reload makes the next step a Stdes search.
        RadioButton1.Checked = True
        ' With "BLANK" as the search text, the reload lists only items whose description contains
        ' BLANK. This gives the grid data for the new mode without loading every item.
        TxtSeek.Text = "BLANK"
        ' This calls SeekData even when myCalcStockTotal is "Y", so the reload uses the
        ' movement-based queries for that mode as well.
        SeekData()
        ' The text box is cleared afterwards so "BLANK" is never left for the user's next search.
        TxtSeek.Text = ""
    End Sub

End Class
