' Builds sale lines from a barcode dialog and fills customer fields from a smart card reader.
' BtnBarcode_Click copies any existing grid lines into the View_stcode table of myDsBarcode, which
' SetTempBarcode prepares, and shows Frm_barcoderead. It then rebuilds the grid from that table,
' looking up each item through ShowStcode and recalculating totals. BtnSmartCard_Click starts an
' external reader program and arms TimerSmartcard. On its tick, ReadTextNationID parses the first
' line of id.txt into the customer boxes and calls FindArtaxid, which looks up the matching Arcode
' and passes it to ShowArcode.
Imports System.IO
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order is fixed: detect an existing sale, prepare myDsBarcode, run the dialog modally,
    ''' then rebuild the grid and recalculate. mChkLoop is held False while the grid is being
    ''' changed and reset to True in Finally.
    ''' </summary>
    Private Sub BtnBarcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBarcode.Click
        Try
            Dim i As Integer
            mChkLoop = False

            Dim mChkSale As Boolean = False

            ' The scan moves focus down the grid and stops at the first row with a non-blank
            ' Stcode. Focus is returned to the first row afterward because later steps read values
            ' from the focused row.
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1

                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    mChkSale = True
                    Exit For
                Else
                    GridView.MoveNext()
                End If

            Next
            GridView.MoveFirst()

            Dim mfrmRead As New Frm_barcoderead()
            ' "ORG" places the dialog at the shared screen coordinates, and "FHD" centres it. Any
            ' other value leaves the form's default position.
            If myFormSize = "ORG" Then
                mfrmRead.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If

            If myFormSize = "FHD" Then
                mfrmRead.StartPosition = FormStartPosition.CenterScreen
            End If

            Dim myFRow As DataRow
            Dim y As Integer
            ' With no sale lines, the temporary tables are reset and the dialog gets "Y" with
            ' Clear All shown. With existing lines, it gets "N", Clear All is hidden, and those
            ' lines are preloaded so they can be edited.
            If mChkSale = False Then
                SetTempBlank()
                SetTempSN()

                myFormParameterStrA = "Y"
                mfrmRead.BtnClearAll.Visible = True
            Else
                myFormParameterStrA = "N"
                mfrmRead.BtnClearAll.Visible = False
                SetTempBarcode()

                GridView.MoveFirst()
                For y = 0 To GridView.RowCount - 1

                    If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then

                        myFRow = myDsBarcode.Tables("View_stcode").NewRow()

                        myFRow("Stcode") = GridView.GetFocusedRowCellValue("Stcode")
                        ' Stbarcode is left blank for carried-over lines, so the rebuild loop
                        ' looks them up by Stcode.
                        myFRow("Stbarcode") = ""
                        myFRow("Stdes") = GridView.GetFocusedRowCellValue("Stdes")
                        myFRow("Stgroupcode") = GridView.GetFocusedRowCellValue("Stgroupcode")
                        myFRow("Stitem") = GridView.GetFocusedRowCellValue("Stitem")
                        myFRow("Usecount") = GridView.GetFocusedRowCellValue("Usecount")
                        myFRow("Stcut") = GridView.GetFocusedRowCellValue("Stcut")
                        ' A non-blank myLocationcode overrides every copied line's location;
                        ' otherwise each line keeps its own grid location.
                        If Trim(myLocationcode).Length = 0 Then
                            myFRow("Locationcode") = GridView.GetFocusedRowCellValue("Locationcode")
                        Else
                            myFRow("Locationcode") = myLocationcode
                        End If
                        myFRow("Cuttype") = GridView.GetFocusedRowCellValue("Cuttype")
                        myFRow("Costtype") = GridView.GetFocusedRowCellValue("Costtype")
                        myFRow("Stminus") = GridView.GetFocusedRowCellValue("Stminus")
                        myFRow("SNtype") = GridView.GetFocusedRowCellValue("SNtype")

                        myFRow("Quan") = GridView.GetFocusedRowCellValue("Quan")
                        myFRow("Stquan") = GridView.GetFocusedRowCellValue("Stquan")
                        myFRow("Productmoney") = GridView.GetFocusedRowCellValue("Price") ' เพิ่มไว้ตรวจสอบ ราคาสินค้า
                        myFRow("Vatcalc") = GridView.GetFocusedRowCellValue("Vatcalc")

                        myDsBarcode.Tables("View_stcode").Rows.Add(myFRow)

                    End If
                    GridView.MoveNext()
                Next
                ' The table is bound only in this branch. In the other branch the dialog starts
                ' with no rows bound here.
                mfrmRead.GridControl.DataSource = myDsBarcode.Tables("View_stcode")

            End If
            mfrmRead.ShowDialog(Me)

            ' An empty table after the dialog means there is nothing to rebuild, so the grid is
            ' left as it was.
            If myDsBarcode.Tables("View_stcode").Rows.Count = 0 Then
                GridView.MoveFirst()

                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            SetTempBlank()

            Dim mItem As Integer = 0
            Dim mStcode As String = ""
            Dim mQuan As Decimal = 0
            Dim mPrice As Decimal = 0
            Dim mStbarcode As String = ""
            ' Each table row becomes a new grid row numbered from 1. Default cell values are
            ' written first, so ShowStcode starts from a known state.
            For i = 0 To myDsBarcode.Tables("View_stcode").Rows.Count - 1
                mChkLoop = False
                mItem = mItem + 1

                mStcode = myDsBarcode.Tables("View_stcode").Rows(i)("Stcode")
                mQuan = myDsBarcode.Tables("View_stcode").Rows(i)("Quan")
                mPrice = myDsBarcode.Tables("View_stcode").Rows(i)("Productmoney")
                mStbarcode = myDsBarcode.Tables("View_stcode").Rows(i)("Stbarcode")

                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mItem)

                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mStcode)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")

                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)

                GridView.SetFocusedRowCellValue(GridView.Columns("Saleacc"), "")

                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")

                ' Only a line that has a barcode and a zero Productmoney is looked up by barcode.
                ' For example, Stcode "A1", Stbarcode "B01" and price 0 pass "B01" to ShowStcode,
                ' but price 25 keeps "A1".
                If Trim(mStbarcode).Length > 0 Then
                    If mPrice = 0 Then
                        mStcode = mStbarcode

                    End If
                End If


                mChkLoop = False

                ' ShowStcode receives the quantity from the dialog table and fills the focused new
                ' row from the lookup key.
                ShowStcode(mStcode, mQuan)

                ' If the first two characters of the key equal myDigitalscale, the stored price is
                ' not applied. With myDigitalscale "20", a key "20123" skips this branch.
                ' Otherwise a positive Productmoney overrides the price set by ShowStcode, and the
                ' amount and tax for that row are recalculated.
                If Mid(mStcode, 1, 2) <> myDigitalscale Then
                    If mPrice > 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mPrice)

                        CalcAmount()
                        CalcTax()

                    End If

                End If


            Next

            ' With exactly one grid row, a row is added and the focused row is deleted before
            ' amount and tax are recalculated.
            If GridView.RowCount = 1 Then
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)
                CalcAmount()
                CalcTax()
            End If

            GridView.MoveFirst()
            mChkLoop = False
            ' Totals are computed in the order amount, then promotion using the code in
            ' TxtPromotioncode, then tax.
            CalcAmount()
            CalcPromotion(TxtPromotioncode.Text)
            CalcTax()

        Catch Ex As Exception
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            mChkLoop = True
            Cursor.Current = Cursors.Default
            ' myConn is closed whether the rebuild succeeded or failed.
            myConn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Creates myDsBarcode with an empty View_stcode table whose columns receive the rows
    ''' BtnBarcode_Click adds.
    ''' </summary>
    Private Sub SetTempBarcode()
        ' A myDatabasetype of 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL. Any other
        ' value leaves myConn and myAdapter as they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myStrSql As String = ""

        ' The cost column is aliased three times and Locationmain once, so the table gains the
        ' Quan, Stquan, Productmoney and Locationcode columns that BtnBarcode_Click writes, with
        ' the types of those source columns.
        myStrSql = "Select View_stcode.*,Stdcost As Quan,Stdcost As Stquan, Locationmain As Locationcode,Stdcost As Productmoney "
        ' The Where clause compares against a fixed literal code; whatever rows it matches are the
        ' table's starting content.
        myStrSql += " From View_stcode Where Stcode='XXXXXBLANKXXXXX' "

        myDsBarcode = New DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            Select Case myDatabasetype

                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
            End Select

            myDsBarcode = New DataSet
            ' Fill creates the "View_stcode" table in a fresh DataSet. On failure the error is
            ' shown, and myDsBarcode may be left without that table.
            myAdapter.Fill(myDsBarcode, "View_stcode")
            myConn.Close()

        Catch Ex As Exception
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnSmartCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSmartCard.Click
        Try
            ' If the tax ID box already equals the last ID in id.txt, the reader is not started
            ' again. When id.txt is absent, no last ID is found and the reader is started.
            If Trim(TxtArtaxid.Text).Length > 0 Then
                ' CheckLastNantionIDText returns "" for a missing file or an "Error" line, so a
                ' non-blank tax ID never matches in those cases.
                If Trim(TxtArtaxid.Text) = CheckLastNantionIDText() Then
                    Exit Sub
                End If
            End If
            ' The reader executable is expected in the application's startup folder. If
            ' Process.Start fails, the exception is shown and the timer is not started.
            Dim vrAppPath As String = IO.Path.Combine(Application.StartupPath, "Prisarix Smart Card Reader.exe")
            Dim MyProcess As Process
            MyProcess = Process.Start(vrAppPath)

            ' mySmartcardTime is the delay in milliseconds before id.txt is read, giving the
            ' reader program time to write it.
            TimerSmartcard.Interval = mySmartcardTime
            TimerSmartcard.Enabled = True

        Catch Ex As Exception
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    Private Sub TimerSmartcard_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSmartcard.Tick
        ' Disabling the timer first makes the tick fire once per button press, even if reading
        ' fails. Any exception from ReadTextNationID, such as a missing file or a short line, is
        ' shown as a message here.
        TimerSmartcard.Enabled = False
        Try
            ReadTextNationID()
        Catch Ex As Exception
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first line of id.txt is read. Field 0 is the tax ID or the word "Error", field 1 is
    ''' the title, fields 2 and 3 are joined with a space as the name, and fields 11 and 12 are the
    ''' two address lines. A non-error line therefore needs at least 13 comma-separated fields.
    ''' </summary>
    Private Sub ReadTextNationID()

        Dim FileName As String = Application.StartupPath() & "\id.txt"

        Using CustomersDetails As StreamReader = File.OpenText(FileName)
            Dim InputRecord As String = CustomersDetails.ReadLine()
            Dim aFields() As String = Split(InputRecord, ",")
            Dim myA As String = Trim(aFields(0))
            ' On an "Error" line, the five customer boxes are cleared and no customer lookup is
            ' made.
            If myA <> "Error" Then
                TxtArtaxid.Text = Trim(aFields(0))
                TxtArtitle.Text = Trim(aFields(1))
                TxtArname.Text = Trim(aFields(2)) & " " & Trim(aFields(3))
                TxtAraddr1.Text = Trim(aFields(11))
                TxtAraddr2.Text = Trim(aFields(12))
                ' The lookup uses the ID just written to the box, so a matching customer record
                ' can then be loaded.
                FindArtaxid(TxtArtaxid.Text)
            Else

                TxtArtaxid.Text = ""
                TxtArtitle.Text = ""
                TxtArname.Text = ""
                TxtAraddr1.Text = ""
                TxtAraddr2.Text = ""
            End If
            CustomersDetails.Close()

        End Using

    End Sub

    ''' <summary>
    ''' Returns the trimmed first field of id.txt's first line, such as "1234" from "1234,Mr,...".
    ''' It returns "" when the file is absent or that field is "Error".
    ''' </summary>
    Private Function CheckLastNantionIDText() As String
        Dim myReturn As String = ""

        Dim FileName As String = Application.StartupPath() & "\id.txt"
        If Not File.Exists(FileName) Then Return ""

        Using CustomersDetails As StreamReader = File.OpenText(FileName)
            Dim InputRecord As String = CustomersDetails.ReadLine()
            Dim aFields() As String = Split(InputRecord, ",")
            Dim myA As String = Trim(aFields(0))
            If myA <> "Error" Then
                myReturn = myA

            End If
            CustomersDetails.Close()

        End Using

        Return Trim(myReturn)

    End Function

    ''' <summary>
    ''' Looks up the customer code for a tax ID and passes it to ShowArcode. An empty ID returns at
    ''' once without opening a connection.
    ''' </summary>
    Private Sub FindArtaxid(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then Exit Sub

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

        Dim myStrSql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myStrSql = "Select * From Arcode Where Artaxid=@Artaxid"
            ' OleDb uses a positional "?" marker while the other providers use the named @Artaxid.
            ' The single added parameter fills either form.
            If myDatabasetype = 0 Then myStrSql = "Select * From Arcode Where Artaxid=?"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                .Parameters.AddWithValue("@Artaxid", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. When there is no match, myReturn stays "" and
            ' ShowArcode is not called.
            mySqldr.Read()
            Dim myReturn As String = ""
            If mySqldr.HasRows = True Then myReturn = mySqldr.Item("Arcode")
            mySqldr.Close()
            myConn.Close()

            If Trim(myReturn).Length > 0 Then
                ShowArcode(myReturn)
            End If

        Catch Ex As Exception
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

End Class
