' Loads a customer's details and phone and fax numbers into the invoice form, merges card rows
' into the invoice grid, and starts document numbering. ShowArcard opens a fresh connection of the
' kind picked by myDatabasetype, looks up the code in View_arcard with a bound parameter, fills
' the text boxes from the first row, then reads Arphone rows to build the tel and fax lines.
' BtnAddcard_Click opens a search dialog for the current customer and then calls ShowCard, which
' appends rows from the Arcard table of myDataset to the grid, skipping any Refdoc already shown,
' and refreshes the total. The methods share the form-level myConn, myCmd, myAdapter, mySqldr and
' myDataset, and each method replaces the connection and command it uses.
Imports System.Environment
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports MySql.Data

Partial Public Class Frm_arinvoice
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Cmd is typed as Object so the same late-bound calls work for OleDb, SqlClient and MySql
   ''' commands; the value is always bound as a string.
   ''' </summary>
   Private Sub AddParam(ByVal Cmd As Object, ByVal ParamName As String, ByVal ParamValue As String)
      Dim prm As Object = Cmd.CreateParameter()
      prm.ParameterName = ParamName
      prm.Value = ParamValue
      Cmd.Parameters.Add(prm)
   End Sub

   ''' <summary>
   ''' An empty SeekCode returns at once and leaves every field as it was.
   ''' </summary>
   Private Sub ShowArcard(ByVal SeekCode As String)

      If SeekCode.Length = 0 Then Exit Sub

      ' Any value other than 0, 1 or 2 leaves the earlier connection and command objects in place.
      Select Case myDatabasetype
         Case 0
            myConn = New OleDb.OleDbConnection
            myCmd = New OleDb.OleDbCommand
         Case 1
            myConn = New SqlClient.SqlConnection
            myCmd = New SqlClient.SqlCommand
         Case 2
            myConn = New MySqlClient.MySqlConnection
            myCmd = New MySqlClient.MySqlCommand
      End Select

      Dim strSql As String = ""
      Dim mifaxno As String = ""
      Dim mitelno As String = ""
      ' OleDb uses positional "?" markers and the others use the named "@Arcode", so mParam serves
      ' both as the SQL placeholder and as the parameter name.
      Dim mParam As String = "@Arcode"
      If myDatabasetype = 0 Then mParam = "?"

      Try
         With myConn
            ' ADO.NET connections only accept a new ConnectionString while closed.
            If myConn.State = ConnectionState.Open Then .Close()
            .ConnectionString = myStrConn
            .Open()
         End With


         'หา Arcard ให้ถูก Status
         strSql = "Select * From View_arcard Where Arcode=" & mParam & " And  Status = 'X' " & _
                  "Order by Dateline,Times,Refdoc,Taxdoc "

         Select Case myDatabasetype
            Case 0 : myAdapter = New OleDb.OleDbDataAdapter() : myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
            Case 1 : myAdapter = New SqlClient.SqlDataAdapter() : myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
            Case 2 : myAdapter = New MySqlClient.MySqlDataAdapter() : myAdapter.SelectCommand = New MySqlClient.MySqlCommand(strSql, myConn)
         End Select
         ' The parameter is bound after the adapter's command is built, because the command only
         ' exists once the provider case has run.
         AddParam(myAdapter.SelectCommand, mParam, SeekCode)

         Dim dsArcard As New DataSet
         myAdapter.Fill(dsArcard, "View_arcard")

         ' The same status-'X' query runs again through a reader, and its ordering by Dateline,
         ' Times, Refdoc and Taxdoc decides which row fills the fields.
         With myCmd
            .CommandType = CommandType.Text
            .CommandText = strSql
            .Connection = myConn
            .Parameters.Clear()
            AddParam(myCmd, mParam, SeekCode)
            mySqldr = .ExecuteReader()
         End With

         ' Only the first row is read; HasRows decides between filling and clearing the fields.
         mySqldr.Read()
         Dim mCode As String = ""
         If mySqldr.HasRows = True Then
            mCode = mySqldr.Item("Arcode")
            TxtArcode.Text = mCode
            TxtArtitle.Text = mySqldr.Item("Artitle")
            TxtArname.Text = mySqldr.Item("Arname")
            TxtAraddr1.Text = mySqldr.Item("Araddr1")
            TxtAraddr2.Text = mySqldr.Item("Araddr2")
            TxtAremail.Text = mySqldr.Item("Aremail")
            TxtArbranchcode.Text = mySqldr.Item("Arbranchcode")
            TxtArtaxid.Text = mySqldr.Item("Artaxid")
         Else
            ' Clearing TxtArcode here makes the phone lookup below skip, and tel and fax are
            ' cleared too because that lookup will not reset them.
            TxtArcode.Text = ""
            TxtArtitle.Text = ""
            TxtArname.Text = ""
            TxtAraddr1.Text = ""
            TxtAraddr2.Text = ""
            TxtAremail.Text = ""
            TxtArtel.Text = ""
            TxtArfax.Text = ""
            TxtArbranchcode.Text = ""
            TxtArtaxid.Text = ""
         End If
         mySqldr.Close()

         'กรณีที่ลูกค้าใหม่ให้โชว์ เบอร์โทรศัพท์ เบอร์แฟกซ์
         If Trim(TxtArcode.Text).Length > 0 Then

            ' mCode is non-empty only when a customer row was found above.
            If mCode <> "" Then

               strSql = "Select * From Arphone Where Arcode=" & mParam
               With myCmd
                  .CommandType = CommandType.Text
                  .CommandText = strSql
                  .Connection = myConn
                  .Parameters.Clear()
                  AddParam(myCmd, mParam, mCode)
                  mySqldr = .ExecuteReader()
               End With

               mifaxno = ""
               mitelno = ""
               Dim mIphone As Integer = 0
               Dim mIfax As Integer = 0

               ' Type "4" rows are fax numbers and all others are tel numbers; each kind keeps
               ' only its first two rows in reader order, each prefixed by a comma with any
               ' extension added after a hyphen. Example: tel rows "021" ext "12", then "022",
               ' then "023" give ",021-12,022", and the third is dropped because mIphone reaches
               ' 3.
               Do While mySqldr.Read()
                  'ดึงเบอร์ Tel
                  If mySqldr.Item("Arphonetype") <> "4" Then
                     mIphone = mIphone + 1
                     If mIphone < 3 Then
                        mitelno = mitelno & "," + (mySqldr.Item("Arphoneno"))
                        If mySqldr.Item("Arphoneext").Length <> 0 Then
                           mitelno = mitelno & ("-" & mySqldr.Item("Arphoneext"))
                        End If
                     End If
                  End If
                  'ดึงเบอร์ Fax
                  If mySqldr.Item("Arphonetype") = "4" Then
                     mIfax = mIfax + 1
                     If mIfax < 3 Then
                        mifaxno = mifaxno & "," + (mySqldr.Item("Arphoneno"))
                        If mySqldr.Item("Arphoneext").Length <> 0 Then
                           mifaxno = mifaxno & ("-" & mySqldr.Item("Arphoneext"))
                        End If
                     End If
                  End If
               Loop

               'ปิดก่อน
               mySqldr.Close()

               If mitelno.Length > 0 Then
                  ' Mid from position 2 drops the leading comma, so ",021-12,022" becomes
                  ' "021-12,022".
                  TxtArtel.Text = Mid(mitelno, 2, mitelno.Length)
               Else
                  TxtArtel.Text = ""
               End If
               If mifaxno.Length > 0 Then
                  TxtArfax.Text = Mid(mifaxno, 2, mifaxno.Length)
               Else
                  TxtArfax.Text = ""
               End If

            End If

            ' Focus goes to the title box only when a customer code is shown.
            TxtArtitle.Focus()

         End If

         myConn.Close()

      Catch ex As Exception
         ' On any error the message is prefixed with mErrorMsg and the connection is closed, and
         ' fields filled before the error keep their new values.
         MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
         myConn.Close()
         Exit Sub
      End Try

   End Sub

   ''' <summary>
   ''' A customer must be loaded first; the dialog gets the code and name, runs modally, is disposed
   ''' once it closes, and the grid is then refreshed by ShowCard.
   ''' </summary>
   Private Sub BtnAddcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddcard.Click
      If TxtArcode.Text = "" Then
         MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
         Exit Sub
      End If

      Dim SeekForm As New Frm_seekinvoice
      ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it; any other
      ' value leaves the form's default position.
      If myFormSize = "ORG" Then
         SeekForm.Location = New Point(myScreenX, myScreenY)
      End If
      If myFormSize = "FHD" Then
         SeekForm.StartPosition = FormStartPosition.CenterScreen
      End If
      SeekForm.TxtArcode.Text = TxtArcode.Text
      SeekForm.TxtArname.Text = TxtArname.Text
      SeekForm.ShowDialog(Me)
      SeekForm.Dispose()

      'แสดงข้อมูลใบแจ้งหนี้
      ShowCard()

   End Sub

   Private Sub ShowCard()

      ' With an empty Arcard table nothing is merged and the total is not recalculated.
      If myDataset.Tables("Arcard").Rows.Count = 0 Then Exit Sub

      Select Case myDatabasetype
         Case 0
            myConn = New OleDb.OleDbConnection
            myCmd = New OleDb.OleDbCommand
         Case 1
            myConn = New SqlClient.SqlConnection
            myCmd = New SqlClient.SqlCommand
         Case 2
            myConn = New MySqlClient.MySqlConnection
            myCmd = New MySqlClient.MySqlCommand
      End Select

      Dim strSql As String = ""
      Try
         With myConn
            If myConn.State = ConnectionState.Open Then .Close()
            .ConnectionString = myStrConn
            .Open()
         End With


         ' An empty grid is bound straight to the table; otherwise rows are merged one by one so
         ' existing grid rows are kept.
         If GridView.RowCount = 0 Then
            GridControl.DataSource = myDataset.Tables("Arcard")
         Else

            Dim iFindi As Integer
            ' For each table row, grid rows with the same Refdoc are counted, and only rows with
            ' no match are added, so repeated runs do not duplicate documents.
            For i As Integer = 0 To myDataset.Tables("Arcard").Rows.Count - 1
               iFindi = 0
               For ii As Integer = 0 To GridView.RowCount - 1
                  If GridView.GetRowCellValue(ii, GridView.Columns("Refdoc")) = myDataset.Tables("Arcard").Rows(i)("Refdoc") Then
                     iFindi = iFindi + 1
                  End If
               Next

               If iFindi = 0 Then
                  ' AddNewRow opens a focused new row whose cells are set column by column;
                  ' calling AddNewRow again commits it and opens a blank row, which DeleteRow then
                  ' removes.
                  GridView.AddNewRow()
                  GridView.SetFocusedRowCellValue(GridView.Columns("Item"), myDataset.Tables("Arcard").Rows(i)("Item"))
                  GridView.SetFocusedRowCellValue(GridView.Columns("Days"), myDataset.Tables("Arcard").Rows(i)("Days"))
                  GridView.SetFocusedRowCellValue(GridView.Columns("Times"), myDataset.Tables("Arcard").Rows(i)("Times"))
                  GridView.SetFocusedRowCellValue(GridView.Columns("Refdoc"), myDataset.Tables("Arcard").Rows(i)("Refdoc"))
                  GridView.SetFocusedRowCellValue(GridView.Columns("Taxdoc"), myDataset.Tables("Arcard").Rows(i)("Taxdoc"))
                  GridView.SetFocusedRowCellValue(GridView.Columns("Dateline"), myDataset.Tables("Arcard").Rows(i)("Dateline"))
                  GridView.SetFocusedRowCellValue(GridView.Columns("Part"), myDataset.Tables("Arcard").Rows(i)("Part"))
                  GridView.SetFocusedRowCellValue(GridView.Columns("Totalmoney"), myDataset.Tables("Arcard").Rows(i)("Totalmoney"))
                  GridView.SetFocusedRowCellValue(GridView.Columns("Totalpayment"), myDataset.Tables("Arcard").Rows(i)("Totalpayment"))
                  GridView.SetFocusedRowCellValue(GridView.Columns("Totalreduce"), myDataset.Tables("Arcard").Rows(i)("Totalreduce"))
                  GridView.SetFocusedRowCellValue(GridView.Columns("Totaladd"), myDataset.Tables("Arcard").Rows(i)("Totaladd"))
                  GridView.SetFocusedRowCellValue(GridView.Columns("Totalcredit"), myDataset.Tables("Arcard").Rows(i)("Totalcredit"))
                  GridView.AddNewRow()
                  GridView.DeleteRow(GridView.FocusedRowHandle)
               End If
            Next
         End If

         ' The summary is recalculated first so that TxtTotalall takes the Totalcredit column
         ' total after the merge.
         GridView.UpdateTotalSummary()
         TxtTotalall.Value = Totalcredit.SummaryItem.SummaryValue

         myConn.Close()

      Catch ex As Exception
         MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
         myConn.Close()
         Exit Sub
      End Try

   End Sub

   ''' <summary>
   ''' The caption is set to Add mode and mChkrundoc is set to "Y" before Rundoc runs.
   ''' </summary>
   Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click

      'save หัวเอกสาร
      Text = SetMode(mFormtext, "Add")
      mChkrundoc = "Y"
      Rundoc()

   End Sub

End Class
