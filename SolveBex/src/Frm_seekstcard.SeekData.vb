' Searches stock items and shows their quantities in a grid. It also loads per-form translated
' captions and messages. SetLanguage reads a language file and hands each line to a helper chosen
' by its leading code. SeekData picks the ADO.NET provider from myDatabasetype, builds SQL from
' the radio buttons and ChkCalcstock, fills a fresh DataSet, recomputes Remain and Remainall for
' every row, binds GridControl and calls ShowStlocation for the focused item. ClearText resets the
' inputs and calls SetTempSN, which replaces myDataset with an empty mySN table bound to three
' grids; SeekData later clears that same myDataset and rebinds the location and SN grids to it.
Imports System.Windows.Forms.ToolStripStatusLabel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_seekstcard
    Inherits System.Windows.Forms.Form

    Public Sub SetLanguage()

        Dim LineRead As String

        ' The path is the startup folder, then the Language subfolder, then the form's Name with
        ' an .ns extension. If the file is missing, nothing is changed, so the designer captions
        ' and the existing message fields stay as they are.
        Dim filename As String = Application.StartupPath & "\Language\" & Name & ".ns"

        If Not (System.IO.File.Exists(filename)) Then

        Else
            Using sr As System.IO.StreamReader = System.IO.File.OpenText(filename)

                LineRead = sr.ReadLine

                Do Until (LineRead Is Nothing)

                    ' Each line is comma-separated, and its first field picks the handler. Split
                    ' always returns at least one element, so lineMain(0) exists even for a line
                    ' with no commas.
                    Dim lineMain() As String = Split(LineRead, ",")
                    Dim ItemCode As String = Trim(lineMain(0))

                    ' These six codes share ShowLangText, which also receives TabControl and
                    ' ToolTip so it can reach controls beyond the form's own collection.
                    If ItemCode = "LAB" Or ItemCode = "BTN" Or ItemCode = "CHB" Or ItemCode = "TOT" Or ItemCode = "GRB" Or ItemCode = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, lineMain)
                    End If

                    If ItemCode = "RBT" Then
                        ShowLangRadio(Me, TabControl, lineMain)
                    End If

                    If ItemCode = "CMB" Then
                        ShowLangCombo(Me, TabControl, lineMain)
                    End If

                    If ItemCode = "FRM" Then
                        ShowLangForm(Me, lineMain)
                    End If

                    If ItemCode = "TST" Or ItemCode = "TSP" Then
                        ShowLangToolStrip(Me, lineMain)
                    End If

                    ' Three grid codes target three different views: GRD for GridView, GRDL for
                    ' GridViewLocation and GRDS for GridViewSN.
                    If ItemCode = "GRD" Then
                        ShowLangGrid(Me, GridView, lineMain)
                    End If
                    If ItemCode = "GRDL" Then
                        ShowLangGrid(Me, GridViewLocation, lineMain)
                    End If
                    If ItemCode = "GRDS" Then
                        ShowLangGrid(Me, GridViewSN, lineMain)
                    End If

                    ' For MSG lines, the second field is a key that selects which message field
                    ' receives the text. Keys that match none of the seven listed are ignored.
                    If ItemCode = "MSG" Then
                        If lineMain(1) = "ERR" Then mErrorMsg = ShowLangMSG(lineMain(1), lineMain)
                        If lineMain(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(lineMain(1), lineMain)
                        If lineMain(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(lineMain(1), lineMain)
                        If lineMain(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(lineMain(1), lineMain)
                        If lineMain(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(lineMain(1), lineMain)
                        If lineMain(1) = "WAN5" Then mWarningMsg5 = ShowLangMSG(lineMain(1), lineMain)
                        If lineMain(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(lineMain(1), lineMain)
                    End If

                    LineRead = sr.ReadLine

                    ' Trim of Nothing yields an empty string, so this check ends the loop both at
                    ' end of file and at the first blank line. Any lines after a blank line are
                    ' never read.
                    If Trim(LineRead).Length = 0 Then Exit Do
                Loop

                sr.Close()

            End Using
        End If

    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    ''' <summary>
    ''' Builds a new connection and adapter for every search, so nothing depends on an earlier
    ''' query's command. Any failure is reported in a message box rather than thrown.
    ''' </summary>
    Private Sub SeekData()
        ' 0 selects OleDb, 1 selects SqlClient and 2 selects MySQL. Any other value leaves myConn
        ' and myCmd as they were before the call.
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

        Try

            With myConn

                ' ADO.NET refuses a ConnectionString change on an open connection, so any open
                ' state is closed before the string is assigned.
                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn
                .Open()

            End With

            Dim mySQL As String = ""
            Dim I As Integer

            ' Wrapping the text in % gives a substring match under LIKE. An empty TxtSeek becomes
            ' "%%", which matches every non-null value.
            Dim mySeek As String = "%" & TxtSeek.Text & "%"
            Dim myParam As String = "@Seek"
            ' OleDb binds ? placeholders by position, so each occurrence needs its own parameter.
            ' SqlClient and MySQL bind @Seek by name, so one parameter serves every occurrence.
            If myDatabasetype = 0 Then myParam = "?"
            Dim myParamCount As Integer = 1

            ' Emptying the shared dataset and rebinding both side grids to it keeps them from
            ' showing location or serial rows from the previous search.
            myDataset.Clear()

            GridControlLocation.DataSource = myDataset.Tables("mySN")

            GridControlSN.DataSource = myDataset.Tables("mySN")

            ' Series search: only Stcard rows whose Inseries matches and whose SNstatus is 'Y'
            ' take part.
            If RadioButton3.Checked = True Then            'Seek by instock series
                If ChkCalcstock.Checked = True Then
                    ' Aggregated form, one row per item. Stcoderemain is summed per Stcode in a
                    ' derived table first, so Max just picks that single total instead of
                    ' multiplying it across joined Stcard rows. Stdcost*0 creates zero-valued
                    ' Remain and Remainall columns that the loop below fills.
                    mySQL = " SELECT   Stcodemain.Stcode,Stcodemain.Stdes,Stcodecount.Stcut,Stcodecount.Barcodeitem,Stcodecount.Stitem,"

                    mySQL = mySQL & " Stcodecount.Usecount,Stcodemain.Cuttype,Sum(Stcard.Instock) As Instocks, "
                    mySQL = mySQL & " Sum(Stcard.Outstock) AS Outstocks,Max(Stcoderemain.Stremain) As Stremains, "
                    mySQL = mySQL & " Sum(Stcodemain.Stdcost*0) As Remain,Sum(Stcodemain.Stdcost*0) As Remainall "

                    mySQL = mySQL & " FROM  (((Stcodemain LEFT OUTER JOIN "
                    mySQL = mySQL & " Stcard ON Stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN "
                    mySQL = mySQL & " (Select Stcode,Sum(Stremain) As Stremain From Stcoderemain Group By Stcode) As Stcoderemain ON Stcodemain.Stcode = Stcoderemain.Stcode) LEFT OUTER JOIN "
                    mySQL = mySQL & " Stcodecount ON Stcodemain.Stcode = Stcodecount.Stcode)"

                    mySQL = mySQL & " Where Stcard.Inseries Like " & myParam & "  "
                    mySQL = mySQL & " And Stcard.SNstatus='" & "Y" & "' "
                    mySQL = mySQL & " Group by Stcodemain.Stcode,Stcodecount.Stcut,Stcodecount.Barcodeitem,Stcodecount.Stitem,"
                    mySQL = mySQL & " Stcodemain.Stdes,Stcodemain.Stdcost,Stcodecount.Usecount,Stcodemain.Cuttype "
                    mySQL = mySQL & " Order By Stcodemain.Stcode "
                Else
                    ' Non-aggregated form, one row per matching stock card line. Stdcost is
                    ' aliased into Remain and Remainall only to create those columns; their values
                    ' are overwritten by the loop below.
                    mySQL = " SELECT   Stcodemain.Stcode,Stcodemain.Stdes,Stcodecount.Stcut,Stcodecount.Barcodeitem,Stcodecount.Stitem,"

                    mySQL = mySQL & " Stcodecount.Usecount,Stcodemain.Cuttype,Stcard.Instock As Instocks, "
                    mySQL = mySQL & " Stcard.Outstock AS Outstocks, Stcoderemain.Stremain  As Stremains, "
                    mySQL = mySQL & "  Stcodemain.Stdcost  As Remain, Stcodemain.Stdcost  As Remainall "

                    mySQL = mySQL & " FROM  (((Stcodemain LEFT OUTER JOIN "
                    mySQL = mySQL & " Stcard ON Stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN "
                    mySQL = mySQL & " Stcoderemain ON Stcodemain.Stcode = Stcoderemain.Stcode) LEFT OUTER JOIN "
                    mySQL = mySQL & " Stcodecount ON Stcodemain.Stcode = Stcodecount.Stcode)"

                    mySQL = mySQL & " Where Stcard.Inseries Like " & myParam & "  "
                    mySQL = mySQL & " And Stcard.SNstatus='" & "Y" & "' "
                    mySQL = mySQL & " Group by Stcodemain.Stcode,Stcodemain.Stdes,Stcodecount.Stcut,Stcodecount.Barcodeitem,Stcodecount.Stitem,"
                    mySQL = mySQL & " Stcodecount.Usecount,Stcodemain.Cuttype,Stcard.Instock,Stcard.Outstock,Stcoderemain.Stremain,Stcodemain.Stdcost  "
                    mySQL = mySQL & " Order By Stcodemain.Stcode "
                End If
                ' myParamCount is still 1 on this branch, so OleDb receives a single ? value.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter()
                        Dim myOleDbCmd As New OleDbCommand(mySQL, myConn)
                        For P As Integer = 1 To myParamCount
                            myOleDbCmd.Parameters.AddWithValue("?", mySeek)
                        Next
                        myAdapter.SelectCommand = myOleDbCmd
                    Case 1
                        myAdapter = New SqlDataAdapter()
                        Dim mySqlCmd As New SqlCommand(mySQL, myConn)
                        mySqlCmd.Parameters.AddWithValue("@Seek", mySeek)
                        myAdapter.SelectCommand = mySqlCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter()
                        Dim myMySqlCmd As New MySqlCommand(mySQL, myConn)
                        myMySqlCmd.Parameters.AddWithValue("@Seek", mySeek)
                        myAdapter.SelectCommand = myMySqlCmd
                End Select

                Dim ds As New DataSet
                myAdapter.Fill(ds, "Stcodemain")

                ' Fetched quantities are used only when ChkCalcstock is checked; otherwise all
                ' three stay 0 and every quantity column shows 0. Nulls from the outer joins also
                ' count as 0. Example: Stremains 10, Instocks 50 and Outstocks 20 give Remain 30
                ' and Remainall 40.
                For I = 0 To (ds.Tables("Stcodemain").Rows.Count) - 1
                    Dim myRemain As Decimal = 0
                    Dim myInstocks As Decimal = 0
                    Dim myOutstocks As Decimal = 0
                    If ChkCalcstock.Checked = True Then
                        If Not IsDBNull(ds.Tables("Stcodemain").Rows(I).Item("Stremains")) Then myRemain = CDec(ds.Tables("Stcodemain").Rows(I).Item("Stremains"))
                        If Not IsDBNull(ds.Tables("Stcodemain").Rows(I).Item("Instocks")) Then myInstocks = CDec(ds.Tables("Stcodemain").Rows(I).Item("Instocks"))
                        If Not IsDBNull(ds.Tables("Stcodemain").Rows(I).Item("Outstocks")) Then myOutstocks = CDec(ds.Tables("Stcodemain").Rows(I).Item("Outstocks"))
                    End If
                    ds.Tables("Stcodemain").Rows(I).Item("Stremains") = myRemain
                    ds.Tables("Stcodemain").Rows(I).Item("Remain") = myInstocks - myOutstocks
                    ds.Tables("Stcodemain").Rows(I).Item("Remainall") = myRemain + myInstocks - myOutstocks
                Next

                GridControl.DataSource = ds.Tables("Stcodemain")

                ' Passes the Stcode of whichever row the grid view focuses after rebinding, so the
                ' location grid follows the new result.
                ShowStlocation(GridView.GetFocusedRowCellValue("Stcode"))

            Else
                ' Description search when RadioButton1 is checked; otherwise the text is matched
                ' against both item code and barcode. Either way, only items whose Cuttype is 'Y'
                ' are returned.
                If ChkCalcstock.Checked = True Then
                    ' Same aggregation as the series branch, plus Costtype and Sum(Lotremain). The
                    ' loop needs these to pick lot-based quantities for some items.
                    mySQL = " SELECT   Stcodemain.Stcode,Stcodemain.Costtype,Stcodecount.Barcodeitem,Stcodemain.Stdes,Stcodecount.Stitem,"

                    mySQL = mySQL & " Stcodecount.Usecount,Stcodecount.Stcut,Stcodemain.Cuttype,Sum(Stcard.Instock) As Instocks, "
                    mySQL = mySQL & " Sum(Stcard.Outstock) AS Outstocks,Max(Stcoderemain.Stremain) As Stremains, "
                    mySQL = mySQL & " Sum(Stcodemain.Stdcost*0) As Remain,Sum(Stcodemain.Stdcost*0) As Remainall,Sum(Lotremain) As Lotremains "

                    mySQL = mySQL & " FROM  (((Stcodemain LEFT OUTER JOIN "
                    mySQL = mySQL & " Stcard ON Stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN "
                    mySQL = mySQL & " (Select Stcode,Sum(Stremain) As Stremain From Stcoderemain Group By Stcode) As Stcoderemain ON Stcodemain.Stcode = Stcoderemain.Stcode) LEFT OUTER JOIN "
                    mySQL = mySQL & " Stcodecount ON Stcodemain.Stcode = Stcodecount.Stcode)  "

                    If RadioButton1.Checked = True Then     'Desciption
                        mySQL = mySQL & " Where Stcodemain.Stdes Like " & myParam & " "
                    Else
                        mySQL = mySQL & " Where (Stcodemain.Stcode Like " & myParam & " Or Stcodecount.Barcodeitem Like " & myParam & ") "
                        ' The code-or-barcode filter holds two placeholders, so OleDb needs two
                        ' positional values carrying the same pattern.
                        myParamCount = 2
                    End If
                    mySQL = mySQL & " And Stcodemain.Cuttype = '" & "Y" & "' "

                    mySQL = mySQL & " Group by Stcodemain.Stcode,Stcodemain.Costtype,Stcodecount.Barcodeitem,Stcodemain.Stdes,Stcodecount.Stitem,"
                    mySQL = mySQL & " Stcodemain.Stdcost,Stcodecount.Usecount ,Stcodecount.Stcut,Stcodemain.Cuttype "
                    mySQL = mySQL & " Order By Stcodemain.Stcode "
                Else
                    ' Without stock calculation, the query reads View_stcode instead. Stdcost is
                    ' aliased into every quantity column just to create them, and the GROUP BY
                    ' collapses duplicate rows.
                    mySQL = " SELECT  Stcode,Stdes,Costtype,Usecount,Stcut,Barcodeitem,Stdcost As Stremains,Stdcost As Instocks,Stdcost As Outstocks,"
                    mySQL = mySQL & "Stitem,Stdcost As Remain,Stdcost As Remainall "
                    mySQL = mySQL & " FROM  View_stcode "
                    If RadioButton1.Checked = True Then     'Desciption
                        mySQL = mySQL & " Where Stdes Like " & myParam & " "
                    Else
                        mySQL = mySQL & " Where (Stcode Like " & myParam & " Or Barcodeitem Like " & myParam & ") "
                        myParamCount = 2
                    End If
                    mySQL = mySQL & " And Cuttype = '" & "Y" & "' "
                    mySQL = mySQL & " Group by  Stcode,Barcodeitem,Stdes,Costtype,Usecount,Stcut,Stitem,Stdcost "

                    mySQL = mySQL & " Order By Stcode "
                End If


                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter()
                        Dim myOleDbCmd As New OleDbCommand(mySQL, myConn)
                        For P As Integer = 1 To myParamCount
                            myOleDbCmd.Parameters.AddWithValue("?", mySeek)
                        Next
                        myAdapter.SelectCommand = myOleDbCmd
                    Case 1
                        myAdapter = New SqlDataAdapter()
                        Dim mySqlCmd As New SqlCommand(mySQL, myConn)
                        mySqlCmd.Parameters.AddWithValue("@Seek", mySeek)
                        myAdapter.SelectCommand = mySqlCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter()
                        Dim myMySqlCmd As New MySqlCommand(mySQL, myConn)
                        myMySqlCmd.Parameters.AddWithValue("@Seek", mySeek)
                        myAdapter.SelectCommand = myMySqlCmd
                End Select

                Dim ds As New DataSet
                myAdapter.Fill(ds, "Stcodemain")

                For I = 0 To (ds.Tables("Stcodemain").Rows.Count) - 1
                    Dim myRemain As Decimal = 0
                    Dim myInstocks As Decimal = 0
                    Dim myOutstocks As Decimal = 0
                    Dim myLotremains As Decimal = 0
                    ' Lotremains is read only inside this check. That matters because the
                    ' View_stcode query does not select it, so reading it unconditionally would
                    ' fail when ChkCalcstock is unchecked.
                    If ChkCalcstock.Checked = True Then
                        If Not IsDBNull(ds.Tables("Stcodemain").Rows(I).Item("Stremains")) Then myRemain = CDec(ds.Tables("Stcodemain").Rows(I).Item("Stremains"))
                        If Not IsDBNull(ds.Tables("Stcodemain").Rows(I).Item("Instocks")) Then myInstocks = CDec(ds.Tables("Stcodemain").Rows(I).Item("Instocks"))
                        If Not IsDBNull(ds.Tables("Stcodemain").Rows(I).Item("Outstocks")) Then myOutstocks = CDec(ds.Tables("Stcodemain").Rows(I).Item("Outstocks"))
                        If Not IsDBNull(ds.Tables("Stcodemain").Rows(I).Item("Lotremains")) Then myLotremains = CDec(ds.Tables("Stcodemain").Rows(I).Item("Lotremains"))
                    End If
                    ds.Tables("Stcodemain").Rows(I).Item("Stremains") = myRemain
                    ' Items with Costtype "4" show the lot remainder in both columns. All other
                    ' items use stock in minus stock out, for example Lotremains 7 giving Remain 7
                    ' and Remainall 7.
                    If ds.Tables("Stcodemain").Rows(I).Item("Costtype") <> "4" Then
                        ds.Tables("Stcodemain").Rows(I).Item("Remain") = myInstocks - myOutstocks
                        ds.Tables("Stcodemain").Rows(I).Item("Remainall") = myRemain + myInstocks - myOutstocks
                    Else
                        ds.Tables("Stcodemain").Rows(I).Item("Remain") = myLotremains
                        ds.Tables("Stcodemain").Rows(I).Item("Remainall") = myLotremains
                    End If
                Next

                GridControl.DataSource = ds.Tables("Stcodemain")

                ShowStlocation(GridView.GetFocusedRowCellValue("Stcode"))

            End If

            ' Closes on success; the Catch block closes on failure, so the connection is not left
            ' open either way.
            myConn.Close()

        Catch ex As Exception
            ' mErrorMsg comes from the ERR line of the language file and prefixes the exception
            ' text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub


    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Restores the default search state, with description search selected, and reloads the empty
    ''' serial table into the grids through SetTempSN.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Text = ""
        TxtSeek.Visible = True
        ChkAll.Checked = False
        ChkAll.Visible = False
        TxtQuan.Value = 0.0
        RadioButton1.Checked = True
        SetLocationcode()
        SetTempSN()
        TxtBarcode.Visible = False
        BtnRundoc.Visible = False
        GridControlLot.Visible = False
        TxtSeek.Focus()
    End Sub

    ''' <summary>
    ''' Loads the RecvSN columns plus an SNLocationdes copy of SNLocation, filtered on a fixed Docno
    ''' placeholder. The table carries the layout and holds rows only if some record uses that
    ''' Docno.
    ''' </summary>
    Private Sub SetTempSN()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mySQL As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With


            mySQL = "Select RecvSN.*,SNLocation As SNLocationdes From RecvSN Where Docno='" & "XXXXBlankXXXX" & "'"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            ' A new DataSet replaces the shared one, so any earlier bindings to the old mySN table
            ' are dropped. The Clear that follows acts on an already empty set.
            myDataset = New DataSet
            myDataset.Clear()
            myAdapter.Fill(myDataset, "mySN")
            ' All three grids share the one mySN table until SeekData binds GridControl to its own
            ' result.
            GridControl.DataSource = myDataset.Tables("mySN")

            GridControlLocation.DataSource = myDataset.Tables("mySN")

            GridControlSN.DataSource = myDataset.Tables("mySN")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Finally closes on both paths; calling Close on an already closed ADO.NET connection
            ' does no harm.
            myConn.Close()
        End Try
    End Sub

End Class
