' Loads stock-location data for one product code into the form's grids and manages the location
' picker, on OleDb, SQL Server or MySQL as chosen by myDatabasetype. ShowStlocation reads the
' product's SNtype from Stcodemain, switches the visible grid and input controls to match, then
' runs one of three Stcard queries: per-location quantities, individual serial numbers, or lots
' with stock left. Each database routine rebuilds the shared myConn and myCmd fields for the
' current provider, opens with myStrConn and closes before it leaves, and shows failures in a
' message box instead of rethrowing them. SetLocationcode fills ComboLocationmain with "code =
' description" entries, and GetLocationcode cuts the code back out of that text, so both depend on
' that format. The remaining handlers commit checkbox edits in the serial grid and send Enter or
' Tab in the seek box to SeekData.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_seekstcard
    Inherits System.Windows.Forms.Form

#Region "Show ข้อมูล stlocation"
    ''' <summary>
    ''' Fills one of three grids for SeekCode: the location grid for plain items, the serial grid
    ''' for SNtype "Y" and the lot grid for SNtype "F", while showing only the controls that suit
    ''' that kind.
    ''' </summary>
    Private Sub ShowStlocation(ByVal SeekCode As String)
        ' A blank or all-space code returns before any connection is created, so the grids keep
        ' what they showed before.
        If Trim(SeekCode).Length = 0 Then Exit Sub      ' 29/04/2558
        Dim DatasetStcard As DataSet
        Dim Rowdata As DataRow
        Dim sSQL As String
        Dim myOleDrStcard As OleDb.OleDbDataReader
        Dim mssqlrd As SqlClient.SqlDataReader
        Dim myMySqlrd As MySqlDataReader

        Dim mSNtype As String
        Dim mstock, mInstocks, mOutstocks, mQuan As Decimal
        Dim k, Row As Integer

        ' Values 0, 1 and 2 select the OleDb, SQL Server and MySQL providers; the same switch is
        ' repeated before every adapter below, so all objects in one call come from one provider.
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
            If SeekCode.Length = 0 Then
                Exit Sub
            End If
            With myConn
                ' The shared connection may have been left open by another routine, and the
                ' connection string cannot be set while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            ' Clears any quantity left from the previous product before the new one is shown.
            TxtQuan.Value = 0
            ' For Select Data SNtype
            ' อ่านลักษณะของสินค้าก่อว่าเป็นแบบ SN / ไม่ใช่ SN 
            mSNtype = "N"
            ' mSNtype starts as "N", so a code with no Stcodemain row takes the plain-location
            ' query below, and the visible controls stay as they were.
            sSQL = "Select  * From  Stcodemain  Where Stcode =@Stcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", SeekCode)
                mySqldr = .ExecuteReader()
            End With
            ' HasRows is tested after Read; with no row Read returns False and HasRows is False,
            ' so the Item call below is skipped.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mSNtype = mySqldr.Item("SNtype")
                ' Plain item: quantity is typed freely against the location grid, and the barcode
                ' controls are hidden.
                If mSNtype = "N" Then
                    Me.GridControlSN.Visible = False
                    Me.GridControlLot.Visible = False   ' 09/11/2558
                    GridControlLocation.Visible = True
                    ChkAll.Visible = False
                    TxtQuan.Enabled = True
                    LbBarcode.Visible = False
                    BtnRundoc.Visible = False
                    TxtBarcode.Visible = False

                ElseIf mSNtype = "Y" Then
                    GridControlSN.Visible = True
                    GridControlLot.Visible = False ' 09/11/2558
                    GridControlLocation.Visible = False
                    ChkAll.Checked = False
                    ChkAll.Visible = True
                    TxtQuan.Enabled = False
                    LbBarcode.Visible = False
                    BtnRundoc.Visible = False
                    TxtBarcode.Visible = False
                ElseIf mSNtype = "F" Then
                    GridControlSN.Visible = False
                    GridControlLot.Visible = True
                    GridControlLocation.Visible = False
                    ChkAll.Visible = False
                    TxtQuan.Enabled = True
                    LbBarcode.Visible = True
                    BtnRundoc.Visible = True
                    TxtBarcode.Visible = True
                End If
            End If
            mySqldr.Close()

            '===================================================================================================================================================
            If mSNtype = "N" Then
                ' Sum(Outstock * 0) gives a numeric Quan column that is always zero, and aliasing
                ' Locationcode as Chkconf gives a text column; both are overwritten in the loop
                ' below.
                sSQL = "Select   Locationcode.Locationcode,Locationcode.Locationdes,Sum(Stcard.Outstock * 0) As Quan,Locationcode.Locationcode As Chkconf, "
                sSQL &= " Sum(Stcard.Instock) As Instocks, Sum(Stcard.Outstock) As Outstocks"
                sSQL &= " From (Locationcode LEFT OUTER JOIN Stcard ON Locationcode.Locationcode = Stcard.Locationcode)"
                ' Because the Where tests Stcard columns, locations with no Stcard rows for this
                ' code drop out despite the outer join.
                sSQL &= " Where Stcard.Stcode=@Stcode "
                If myWorkBranch = "Y" Then sSQL &= " And Stcard.Locationcode = @Locationcode "
                sSQL &= " Group by Locationcode.Locationcode,Locationcode.Locationdes "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(sSQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(sSQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sSQL, myConn)
                End Select
                ' OleDb binds parameters by position, not by name, so they are added in the same
                ' order as they appear in the SQL text.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", SeekCode)
                ' If myLocationcode is Nothing, an empty string is bound, and the branch filter
                ' then matches only an empty location code.
                If myWorkBranch = "Y" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", If(myLocationcode, ""))

                DatasetStcard = New DataSet
                myAdapter.Fill(DatasetStcard, "Locationcode")   ' 21/10/2560
                ' For each location, the quantity shown is in minus out from Stcard plus the
                ' Stremain value from Stcoderemain for the same code and location.
                For k = 0 To DatasetStcard.Tables("Locationcode").Rows.Count - 1
                    mstock = 0
                    mInstocks = 0
                    mOutstocks = 0
                    mQuan = 0
                    ' 11/02/2558
                    sSQL = "Select * From Stcoderemain Where Stcode=@Stcode "
                    sSQL &= " And Locationcode = @Locationcode"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sSQL
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", SeekCode)
                        ' The location comes from the grouped row, so this inner reader runs once
                        ' per location on the same open connection; it must be closed before the
                        ' next pass.
                        .Parameters.AddWithValue("@Locationcode", DatasetStcard.Tables("Locationcode").Rows(k).Item("Locationcode"))
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    ' With no Stcoderemain row, mstock stays 0 and only the Stcard totals count.
                    If mySqldr.HasRows = True Then mstock = mySqldr.Item("Stremain")
                    mySqldr.Close()
                    ' Sum over no matching rows yields DBNull, which would fail on assignment to
                    ' Decimal, so those totals stay 0.
                    If IsDBNull(DatasetStcard.Tables("Locationcode").Rows(k).Item("Instocks")) = False Then mInstocks = DatasetStcard.Tables("Locationcode").Rows(k).Item("Instocks")
                    If IsDBNull(DatasetStcard.Tables("Locationcode").Rows(k).Item("Outstocks")) = False Then mOutstocks = DatasetStcard.Tables("Locationcode").Rows(k).Item("Outstocks")
                    ' Example: Instocks 50, Outstocks 20, Stremain 5 gives Quan 35; Instocks 10,
                    ' Outstocks 10, no Stremain gives 0.
                    mQuan = mInstocks - mOutstocks + mstock
                    DatasetStcard.Tables("Locationcode").Rows(k).Item("Quan") = mQuan ' 11/03/2558
                    DatasetStcard.Tables("Locationcode").Rows(k).Item("Chkconf") = "N"
                    ' Rows loaded by Fill are unchanged, so Delete only marks the row Deleted and
                    ' leaves it in the collection; the index k stays valid, and the grid's default
                    ' view does not show deleted rows.
                    If mQuan = 0 Then DatasetStcard.Tables("Locationcode").Rows(k).Delete()
                Next
                ' Only locations with a non-zero quantity are visible, each with Chkconf "N" as
                ' its unchecked state.
                Me.GridControlLocation.DataSource = DatasetStcard.Tables("Locationcode")    ' 11/03/2558
                '=====================================================================================================================================
            ElseIf mSNtype = "Y" Then     ' สินค้าแบบใช้ SN
                ' Returns one row per serial (Inseries) and Stcarditem at each location, with
                ' Chkconf again used as a selection column.
                sSQL = "Select   Locationcode.Locationcode,Locationcode.Locationdes,Locationcode.Locationcode As Chkconf, "
                sSQL &= " Stcard.Inseries,Stcard.Stcarditem "
                sSQL &= " From (Locationcode LEFT OUTER JOIN "
                sSQL &= " Stcard ON Locationcode.Locationcode = Stcard.Locationcode) "
                sSQL &= " Where Stcard.Stcode=@Stcode "
                ' RadioButton3 turns on a substring match on the serial: text "AB" becomes the
                ' pattern %AB%.
                If RadioButton3.Checked = True Then sSQL &= " And Stcard.Inseries Like @Inseries "
                If myWorkBranch = "Y" Then sSQL &= " And Stcard.Locationcode =@Locationcode "       ' 01/11/2558
                sSQL &= " And Stcard.SNstatus='Y' "     ' 07/11/2558 เพื่อให้ Lock เฉพาะที่นับเข้า Stock ต้องเป็น SN คงเหลือ 07/11/2558
                sSQL &= " Group by Locationcode.Locationcode,Locationcode.Locationdes,Stcard.Inseries,Stcard.Stcarditem "
                ' ===============================================================================
                sSQL &= " Order by Locationcode.Locationcode,Stcard.Inseries "
                ' ===============================================================================

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(sSQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(sSQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sSQL, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", SeekCode)
                ' Added between @Stcode and @Locationcode to match their order in the SQL text.
                If RadioButton3.Checked = True Then myAdapter.SelectCommand.Parameters.AddWithValue("@Inseries", "%" & TxtSeek.Text & "%")
                If myWorkBranch = "Y" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", If(myLocationcode, ""))
                DatasetStcard = New DataSet
                myAdapter.Fill(DatasetStcard, "Locationcode")   ' 21/10/2560

                For k = 0 To DatasetStcard.Tables("Locationcode").Rows.Count - 1
                    ' Every serial row starts unselected, whatever the Locationcode value copied
                    ' into Chkconf by the query.
                    DatasetStcard.Tables("Locationcode").Rows(k).Item("Chkconf") = "N"
                Next
                Me.GridControlSN.DataSource = DatasetStcard.Tables("Locationcode")  ' 11/03/2558
            ElseIf mSNtype = "F" Then     '09/11/2558
                ' Lot rows carry Lotremain and are limited to SNstatus 'Y' and Lotremain above
                ' zero, so used-up lots never appear.
                sSQL = "Select   Locationcode.Locationcode,Locationcode.Locationdes,Stcard.Inseries,Stcard.Lotremain,Stcard.Stcarditem "
                sSQL &= " From (Locationcode LEFT OUTER JOIN "
                sSQL &= " Stcard ON Locationcode.Locationcode = Stcard.Locationcode) "
                sSQL &= " Where Stcard.Stcode=@Stcode "
                If RadioButton3.Checked = True Then sSQL &= " And Stcard.Inseries Like @Inseries "
                If myWorkBranch = "Y" Then sSQL &= " And Stcard.Locationcode =@Locationcode "
                sSQL &= " And Stcard.SNstatus='Y' "
                sSQL &= " And Stcard.Lotremain>0 "
                sSQL &= " Group by Locationcode.Locationcode,Locationcode.Locationdes,Stcard.Inseries,Stcard.Lotremain,Stcard.Stcarditem "
                ' Sorting by Stcarditem first lists lots in Stcarditem order before location and
                ' series.
                sSQL &= " Order by Stcarditem,Locationcode.Locationcode,Stcard.Inseries "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(sSQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(sSQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sSQL, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", SeekCode)
                If RadioButton3.Checked = True Then myAdapter.SelectCommand.Parameters.AddWithValue("@Inseries", "%" & TxtSeek.Text & "%")
                If myWorkBranch = "Y" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", If(myLocationcode, ""))
                DatasetStcard = New DataSet
                myAdapter.Fill(DatasetStcard, "Locationcode")

                Me.GridControlLot.DataSource = DatasetStcard.Tables("Locationcode")
            End If
            myConn.Close()
        Catch ex As Exception
            ' Errors end the load; the connection is closed, and the grids may hold partial or
            ' earlier data.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "Procedure for SetLocationcode"
    ''' <summary>
    ''' Reloads the location list on request.
    ''' </summary>
    Private Sub BtnRefreshLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocation.Click
        SetLocationcode()
    End Sub
    Private Sub SetLocationcode()
        Dim sSQL As String = ""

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

        ' This second switch creates a fresh connection of the same provider, replacing the one
        ' made just above.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myOleDrLocation As OleDb.OleDbDataReader
        Dim mssqlrdLocation As SqlClient.SqlDataReader
        Dim myMySqlrdLocation As MySqlDataReader

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            ' All locations are listed in code order, with no branch filter.
            sSQL = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSQL
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With
            ComboLocationmain.Items.Clear()
            Do While mySqldr.Read
                ' Each entry is "code = description"; GetLocationcode depends on the code, a space
                ' and "=" in that order.
                ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            ' Selecting the first entry gives GetLocationcode text to parse straight after a
            ' reload.
            If ComboLocationmain.Items.Count > 0 Then ComboLocationmain.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Function for GetLocationcode"
    ''' <summary>
    ''' Returns the code part of the combo text, or an empty string when no "=" is found.
    ''' </summary>
    Public Function GetLocationcode() As String
        Dim k As Integer = 0
        GetLocationcode = ""
        ' The scan runs from the second-to-last position down to position 1, so the last character
        ' is never tested.
        k = ComboLocationmain.Text.Length - 1
        Do While k > 0
            If Mid(ComboLocationmain.Text, k, 1) = "=" Then
                ' Mid is 1-based, and k - 2 drops the "=" and the space before it. Because the
                ' scan goes downward and keeps overwriting, the leftmost "=" wins: in "A01 = Main
                ' store", "=" is at 5 and the result is "A01".
                GetLocationcode = Mid(ComboLocationmain.Text, 1, k - 2)
            End If
            k -= 1
        Loop
    End Function
#End Region

#Region "Procedure for GridViewSN"
    ''' <summary>
    ''' KeyPreview is off while the serial grid has focus, so key presses reach the grid's editor
    ''' before any form-level key handler sees them.
    ''' </summary>
    Private Sub GridViewSN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSN.GotFocus
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Turns form-level key preview back on once focus leaves the serial grid.
    ''' </summary>
    Private Sub GridViewSN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSN.LostFocus
        Me.KeyPreview = True
    End Sub
#End Region

#Region "Select Force Reselect Focus"
    ''' <summary>
    ''' Moving the focus to the next row and back makes the grid post the new checkbox value to its
    ''' data row, and CloseEditor then ends the edit.
    ''' </summary>
    Private Sub RpChkconf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RpChkconf.CheckedChanged
        Dim CurrentRow = GridViewSN.FocusedRowHandle
        GridViewSN.MoveNext()
        GridViewSN.FocusedRowHandle = CurrentRow
        GridViewSN.CloseEditor()
    End Sub

#End Region

#Region "Input By SNNo"
    ''' <summary>
    ''' Enter or Tab in the seek box runs SeekData.
    ''' </summary>
    Private Sub TxtSeek_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSeek.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            SeekData()
        End If
        ' Focus is put back on TxtSeek after every key, so Tab does not move to the next control.
        TxtSeek.Focus()
    End Sub
#End Region

End Class
