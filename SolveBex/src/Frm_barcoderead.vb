' Lets the user scan or type stock barcodes and builds a list of items with quantities in a grid
' bound to the shared DataSet myDsBarcode. On load, the form reads a clear flag from
' myFormParameterStrA and applies texts from an optional language file. Unless the flag is "N", it
' then rebuilds an empty View_stcode table through SetTemp; with "N" it keeps the existing rows
' and refreshes their barcode column through FindBarcode. Each scan goes through AddBarcode, which
' decodes scale barcodes, looks the code up in View_stcode and either raises an existing row's
' quantity or appends a row. The shared connection, command, reader and adapter are reassigned by
' each database method, so only one runs at a time.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Globalization
Imports System.IO

Public Class Frm_barcoderead
    Dim mCanopen As String = "Y" : Dim mCanadd As String = "Y"
    Dim myRow As DataRow
    ''' <summary>
    ''' Holds the flag passed in by the caller: "N" keeps the rows already in myDsBarcode; any other
    ''' value starts an empty list.
    ''' </summary>
    Dim mClearStatus As String = ""
    Dim mDigitalChk As Boolean = False
    ''' <summary>
    ''' Default message texts; SetLanguage replaces them from MSG entries in the language file.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' Switches the input language to English so that keyboard and scanner input use the English
    ''' layout before the barcode box gets focus.
    ''' </summary>
    Private Sub Frm_barcoderead_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim mCulture As New CultureInfo("EN")
        InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(mCulture)

        mClearStatus = myFormParameterStrA
        ' Resets the shared parameter right after reading it, so a later form does not receive the
        ' same value.
        myFormParameterStrA = ""
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearAll()
        ' ClearAll has already left the rows in place for "N" (SetTemp exits early), so only their
        ' barcodes need refreshing here.
        If mClearStatus = "N" Then
            FindBarcode()
        End If
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder, one comma-separated entry per
    ''' line, and dispatches each entry by the tag in its first field; nothing changes when the file
    ''' is absent.
    ''' </summary>
    Private Sub SetLanguage()
        Dim myLang As String = Application.StartupPath() & "\Language\" & Me.Name & ".ns"
        If File.Exists(myLang) = False Then Exit Sub
        Dim sr As StreamReader = File.OpenText(myLang)
        Dim myStr As String
        Dim strA() As String
        Dim strB As String
        Try
            myStr = sr.ReadLine()
            Do While (Not myStr Is Nothing)
                strA = Split(myStr, ",")
                strB = Trim(strA(0))
                If strB = "LAB" Or strB = "BTN" Or strB = "CHB" Or strB = "TOT" Or strB = "GRB" Or strB = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, strA)
                End If
                If strB = "RBT" Then
                    ShowLangRadio(Me, TabControl, strA)
                End If
                If strB = "CMB" Then
                    ShowLangCombo(Me, TabControl, strA)
                End If
                If strB = "FRM" Then
                    ShowLangForm(Me, strA)
                End If
                If strB = "TST" Or strB = "TSP" Then
                    ShowLangToolStrip(Me, strA)
                End If
                If strB = "GRD" Then
                    ShowLangGrid(Me, GridView, strA)
                End If
                ' For MSG entries the second field picks which message variable the translated
                ' text replaces; unknown keys are ignored.
                If strB = "MSG" Then
                    If strA(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(strA(1), strA)
                    End If
                    If strA(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(strA(1), strA)
                    End If
                    If strA(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(strA(1), strA)
                    End If
                    If strA(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(strA(1), strA)
                    End If
                    If strA(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(strA(1), strA)
                    End If
                End If
                myStr = sr.ReadLine()
                ' Reading stops at end of file or at the first blank line, so entries after a
                ' blank line are not applied.
                If Trim(myStr).Length = 0 Then Exit Do
            Loop
            sr.Close()
        Finally
            If Not sr Is Nothing Then sr.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Marks Enter as handled so it produces no character in the focused control; KeyDown below
    ''' turns it into focus movement.
    ''' </summary>
    Private Sub Frm_barcoderead_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            Case ControlChars.Cr
                e.Handled = True
        End Select
    End Sub
    Private Sub Frm_barcoderead_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move to the next control and Up to the previous one; F2 and F9 both close
        ' the form, and F4 clears only the input boxes, keeping the list.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim objform As New Frm_language()
                If myFormSize = "ORG" Then objform.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then objform.StartPosition = FormStartPosition.CenterScreen
                objform.ShowDialog()
                objform.Dispose()
            End If
        End If
    End Sub
    Private Sub BtnClearinput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearinput.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Resets the barcode and quantity inputs but leaves the scanned rows in the grid.
    ''' </summary>
    Private Sub ClearText()
        TxtBarcode.Text = ""
        TxtQuan.Value = 1
        TxtBarcode.Focus()
    End Sub
    ''' <summary>
    ''' Resets the inputs and, through SetTemp, replaces the whole list unless the clear flag is
    ''' "N".
    ''' </summary>
    Private Sub ClearAll()
        TxtBarcode.Text = ""
        TxtQuan.Value = 1
        Call SetTemp()
        TxtBarcode.Focus()
    End Sub
    ''' <summary>
    ''' Walks every row already in the View_stcode table and copies Barcodeitem from the matching
    ''' database record (same Stcode and Stitem) into the row's Stbarcode; rows with no match keep
    ''' their value.
    ''' </summary>
    Private Sub FindBarcode()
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
        Dim Cmd As String = ""
        Dim mCode As String
        Dim i, j As Integer
        Dim mParam As String = "@Stcode"
        ' OleDb uses positional "?" markers, so the parameter name added below matters only for
        ' the SQL Server and MySQL providers.
        If myDatabasetype = 0 Then mParam = "?"
        Try
            With myConn
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
            End With
            mCode = ""
            i = 1
            For j = 0 To myDsBarcode.Tables("View_stcode").Rows.Count - 1
                mCode = myDsBarcode.Tables("View_stcode").Rows(j).Item("Stcode")
                i = myDsBarcode.Tables("View_stcode").Rows(j).Item("Stitem")
                ' Stitem comes from the row as an integer and is written straight into the SQL
                ' text; only Stcode goes through a parameter.
                Cmd = "Select * From View_stcode Where Stcode = " & mParam & " And Stitem = " & CStr(i) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Cmd
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", mCode)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    myDsBarcode.Tables("View_stcode").Rows(j).Item("Stbarcode") = mySqldr.Item("Barcodeitem")
                End If
                mySqldr.close()
                myCmd.Parameters.Clear()
            Next
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the empty list table, using the View_stcode columns plus Quan, Stquan and
    ''' Productmoney, which reuse Stdcost's column type, and Locationcode from Locationmain. The new
    ''' DataSet replaces myDsBarcode and is bound to the grid.
    ''' </summary>
    Private Sub SetTemp()
        If mClearStatus = "N" Then Exit Sub
        Dim Cmd As String

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Cmd = ""

        Cmd = "Select View_stcode.*,Stdcost As Quan,Stdcost As Stquan, Locationmain As Locationcode,Stdcost As Productmoney "
        ' Filtering on a fixed placeholder code gives the column layout; no rows arrive unless an
        ' item actually has that code.
        Cmd = Cmd & " From View_stcode Where Stcode='XXXXXBLANKXXXXX' "
        Try
            With myConn
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(Cmd, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(Cmd, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(Cmd, myConn)
            End Select
            myDsBarcode = New DataSet
            myAdapter.Fill(myDsBarcode, "View_stcode")
            GridControl.DataSource = myDsBarcode.Tables("View_stcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub TxtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            Call AddBarcode()
        End If
        TxtBarcode.Focus()
    End Sub
    ''' <summary>
    ''' Handles one scan: decodes a scale barcode if present, finds the item by stock code or
    ''' barcode, then updates or appends a row in myDsBarcode.
    ''' </summary>
    Private Sub AddBarcode()
        ' A quantity of zero is treated as one.
        If TxtQuan.Value = 0 Then TxtQuan.Value = 1
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim Cmd As String
        Dim i As Integer
        Dim mDigitalprice, mDigitalcode, mDigitalvalue, mBarcodeitem As String
        mDigitalChk = False
        Dim myprice As Decimal = 0
        mBarcodeitem = Trim(TxtBarcode.Text)
        ' Scale barcodes are recognised only when a prefix is configured, the text starts with it
        ' and the trimmed text is 13 characters long.
        If Trim(myDigitalscale).Length > 0 Then
            If myDigitalscale = Mid(TxtBarcode.Text, 1, 2) Then
                If Trim(TxtBarcode.Text).Length = 13 Then
                    Try
                        ' Layout after the 2-character prefix: myDigitalstcode characters of item
                        ' code, then myDigitalprice-2 integer price digits, then 2 decimal digits.
                        ' With both settings at 5, "2012345001259" gives code "12345", price "001"
                        ' and decimals "25", so myprice is 1.25; the last character is not read.
                        mDigitalcode = Mid(TxtBarcode.Text, 3, myDigitalstcode)
                        mDigitalprice = Mid(TxtBarcode.Text, myDigitalstcode + 3, myDigitalprice - 2)
                        mDigitalvalue = Mid(TxtBarcode.Text, myDigitalstcode + 3 + myDigitalprice - 2, 2)
                        myprice = CDec(mDigitalprice & "." & mDigitalvalue)
                        TxtBarcode.Text = mDigitalcode
                        mDigitalChk = True
                    Catch
                        TxtBarcode.Text = ""
                        mDigitalChk = False
                    End Try
                End If
            End If
        End If
        Cmd = ""
        Cmd = "Select View_stcode.*,Stdcost As Quan,Stdcost As Stquan,Locationmain As Locationcode,Stdcost As Productmoney "
        Cmd = Cmd & " From View_stcode Where Stcode='XXXXXBLANKXXXXX' "
        Try
            With myConn
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(Cmd, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(Cmd, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(Cmd, myConn)
            End Select
            ' Filling into the existing table keeps the rows already scanned and only adds rows
            ' the placeholder query returns.
            myAdapter.Fill(myDsBarcode, "View_stcode")

            Dim mPar1 As String = "@Stcode" : Dim mPar2 As String = "@Barcodeitem"
            If myDatabasetype = 0 Then mPar1 = "?" : mPar2 = "?"
            ' One value is matched against both the stock code and the item barcode; rows come
            ' ordered by Stitem and only the first is read.
            Cmd = "Select * From View_stcode Where (Stcode=" & mPar1 & " Or Barcodeitem=" & mPar2 & ") "
            Cmd = Cmd & " Order By Stitem "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Cmd
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", TxtBarcode.Text)
                .Parameters.AddWithValue("@Barcodeitem", TxtBarcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim im As Integer = 0
            Dim m1, q1 As Decimal
            ' When no item matches, nothing is added and the quantity box keeps its value; the
            ' barcode box is still cleared below.
            If mySqldr.HasRows = True Then
                For i = 0 To myDsBarcode.Tables("View_stcode").Rows.Count - 1
                    m1 = 0
                    q1 = 0
                    m1 = myDsBarcode.Tables("View_stcode").Rows(i).Item("Quan")
                    q1 = myDsBarcode.Tables("View_stcode").Rows(i).Item("Stquan")

                    ' Ordinary scans merge into every row with the same Stcode and Stitem: Quan
                    ' grows by the entered quantity and Stquan by Stcut times it, so with Stcut 12
                    ' and quantity 2 they rise by 2 and 24.
                    If mDigitalChk = False Then
                        If myDsBarcode.Tables("View_stcode").Rows(i).Item("Stcode") = mySqldr.Item("Stcode") And myDsBarcode.Tables("View_stcode").Rows(i).Item("Stitem") = mySqldr.Item("Stitem") Then
                            myDsBarcode.Tables("View_stcode").Rows(i).Item("Quan") = m1 + TxtQuan.Value
                            myDsBarcode.Tables("View_stcode").Rows(i).Item("Stquan") = q1 + (mySqldr.Item("Stcut") * TxtQuan.Value)
                            GridView.FocusedRowHandle = i
                            im = im + 1
                        End If
                    End If
                Next
                ' Scale scans never merge, because each carries its own price; they always get a
                ' new row.
                If mDigitalChk = True Then im = 0
                If im = 0 Then
                    myRow = myDsBarcode.Tables("View_stcode").NewRow
                    myRow.Item("Stcode") = mySqldr.Item("Stcode")
                    myRow.Item("Stbarcode") = mySqldr.Item("Barcodeitem")
                    myRow.Item("Stdes") = mySqldr.Item("Stdes")
                    myRow.Item("Stgroupcode") = mySqldr.Item("Stgroupcode")
                    myRow.Item("Stitem") = mySqldr.Item("Stitem")
                    myRow.Item("Usecount") = mySqldr.Item("Usecount")
                    myRow.Item("Stcut") = mySqldr.Item("Stcut")
                    ' The configured myLocationcode overrides the item's main location when it is
                    ' set.
                    If Trim(myLocationcode).Length = 0 Then
                        myRow.Item("Locationcode") = mySqldr.Item("Locationmain")
                    Else
                        myRow.Item("Locationcode") = myLocationcode
                    End If
                    myRow.Item("Cuttype") = mySqldr.Item("Cuttype")
                    myRow.Item("Costtype") = mySqldr.Item("Costtype")
                    myRow.Item("Stminus") = mySqldr.Item("Stminus")
                    myRow.Item("SNtype") = mySqldr.Item("SNtype")
                    myRow.Item("Quan") = TxtQuan.Value
                    myRow.Item("Stquan") = mySqldr.Item("Stcut") * TxtQuan.Value
                    myRow.Item("Vatcalc") = mySqldr.Item("Vatcalc")
                    If mDigitalChk = True Then
                        ' For scale items the row's Stcode becomes the full scanned barcode and
                        ' Productmoney the price decoded above; other items start with zero money.
                        myRow.Item("Stcode") = mBarcodeitem
                        myRow.Item("Productmoney") = myprice
                    Else
                        myRow.Item("Productmoney") = 0.0
                    End If
                    myDsBarcode.Tables("View_stcode").Rows.Add(myRow)
                End If
                TxtQuan.Value = 1
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()
            TxtBarcode.Text = ""
            GridControl.DataSource = myDsBarcode.Tables("View_stcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sends focus back to the barcode box after each grid click so the next scan goes into it.
    ''' </summary>
    Private Sub GridView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.Click
        TxtBarcode.Focus()
    End Sub
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddquan.Click
        TxtQuan.Value = TxtQuan.Value + 1
        TxtBarcode.Focus()
    End Sub
    ''' <summary>
    ''' Lowers the quantity but never below one.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelquan.Click
        TxtQuan.Value = TxtQuan.Value - 1
        If TxtQuan.Value = 0 Then TxtQuan.Value = 1
        TxtBarcode.Focus()
    End Sub
    ''' <summary>
    ''' Deleting the focused row through the view also removes it from the bound table in
    ''' myDsBarcode.
    ''' </summary>
    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        GridView.DeleteRow(GridView.FocusedRowHandle)
        TxtBarcode.Focus()
    End Sub
    Private Sub BtnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearAll.Click
        ClearAll()
    End Sub
    ''' <summary>
    ''' Closing leaves myDsBarcode filled with the scanned rows.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub
End Class
