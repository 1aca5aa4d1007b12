' Proposes the next stock code from the Docno counter and fills the location list from Stcard and
' Locationcode. It also edits the stock item grid and the document link grid, and routes function
' keys from the item grid to the form's save, delete, clear and print actions. Each query rebuilds
' the shared myConn and myCmd for the provider that myDatabasetype picks (0 OleDb, 1 SQL Server, 2
' MySQL) and reads through the shared mySqldr. SetLocationcodeCard reads TxtStcode, so the stock
' code should be set before it runs, and GetLocationcodeCard only returns a code once the combo
' has been filled.
Imports DevExpress.Data
Imports DevComponents.DotNetBar
Imports VB = Microsoft.VisualBasic

Partial Public Class Frm_stcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only reads Docno; Stcoderun is not advanced here. Example: Stcoderef "ST " with Stcoderun 41
    ''' gives "ST" &amp; RunDigit(42), or "ST00-" &amp; RunDigit(42) in branch mode.
    ''' </summary>
    Private Sub Rundoc()
        If myRunDoc = "N" Then
            Exit Sub
        End If

        ' A myDatabasetype outside 0 to 2 creates nothing, so the connection and command left from
        ' the previous query are reused.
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

        Dim mySql As String = ""
        Try
            With myConn
                ' The connection is closed before its ConnectionString is assigned, because
                ' ADO.NET rejects a change to the ConnectionString of an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' Only the first Docno row is used; if the table is empty, TxtStcode keeps its current
            ' text.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    ' Branch mode puts "00-" between the prefix and the run number.
                    TxtStcode.Text = Trim(mySqldr.Item("Stcoderef")) & "00-" & RunDigit(mySqldr.Item("Stcoderun") + 1)
                Else
                    TxtStcode.Text = Trim(mySqldr.Item("Stcoderef")) & RunDigit(mySqldr.Item("Stcoderun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' When the cost type starts with "4", the grid may hold only one item row, so the button does
    ''' nothing once that row exists.
    ''' </summary>
    Private Sub BtnAditem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAditem.Click
        If Mid(ComboCosttype.Text, 1, 1) = "4" Then
            If GridView.RowCount = 1 Then
                Exit Sub
            End If
        End If
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Barcodeitem"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("PriceA"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("PriceB"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("PriceC"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("PriceD"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("PriceE"), 0.0)

        ' The second AddNewRow ends the edit of the row just filled, and the blank new row it
        ' focuses is then deleted, so only the filled row remains.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)


    End Sub
    Private Sub BtnDeleteitem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeleteitem.Click
        If GridView.RowCount > 0 Then GridView.DeleteRow(GridView.FocusedRowHandle)
    End Sub
    Private Sub BtnAditemStdoclink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAditemStdoclink.Click
        GridViewStdoclink.AddNewRow()
        ' The link number is taken from the grid's RowCount at the moment the row is added.
        GridViewStdoclink.SetFocusedRowCellValue(GridViewStdoclink.Columns("Stdoclinkitem"), GridViewStdoclink.RowCount)
        GridViewStdoclink.SetFocusedRowCellValue(GridViewStdoclink.Columns("Stdoclinkday"), Date.Now)
        GridViewStdoclink.SetFocusedRowCellValue(GridViewStdoclink.Columns("Stdoclinkdes"), "")
        GridViewStdoclink.SetFocusedRowCellValue(GridViewStdoclink.Columns("Stdoclinkpath"), "")
        GridViewStdoclink.AddNewRow()
        GridViewStdoclink.DeleteRow(GridViewStdoclink.FocusedRowHandle)
    End Sub
    Private Sub BtnDeleteitemStdoclink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeleteitemStdoclink.Click
        If GridViewStdoclink.RowCount > 0 Then GridViewStdoclink.DeleteRow(GridViewStdoclink.FocusedRowHandle)
    End Sub
    ''' <summary>
    ''' A non-empty count is copied into the first item row as Usecount. If the grid is empty, that
    ''' row is created with Stcut 1 and, when mySetbarcode is "Y", the stock code as its barcode.
    ''' </summary>
    Private Sub TxtStcount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtStcount.Leave
        If Trim(TxtStcount.Text).Length > 0 Then
            If GridView.RowCount = 0 Then
                GridView.AddNewRow()
                If mySetbarcode = "Y" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Barcodeitem"), TxtStcode.Text)
                Else
                    GridView.SetFocusedRowCellValue(GridView.Columns("Barcodeitem"), "")
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), TxtStcount.Text)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 1.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("PriceA"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("PriceB"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("PriceC"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("PriceD"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("PriceE"), 0.0)
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)
            ElseIf GridView.RowCount > 0 Then

                ' With rows present, only the first row is changed: an empty barcode is filled,
                ' Usecount is overwritten, and a Stcut of 0 becomes 1.
                GridView.MoveFirst()
                If mySetbarcode = "Y" Then
                    If Trim(GridView.GetFocusedRowCellValue("Barcodeitem")).Length = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Barcodeitem"), TxtStcode.Text)
                    End If
                Else
                    If Trim(GridView.GetFocusedRowCellValue("Barcodeitem")).Length = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Barcodeitem"), "")
                    End If
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), TxtStcount.Text)
                If GridView.GetFocusedRowCellValue("Stcut") = 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 1.0)
                End If
            End If
        End If
    End Sub
    Private Sub BtnRefreshLocationseek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocationseek.Click
        SetLocationcodeCard()
    End Sub
    Private Sub SetLocationcodeCard()
        Dim mySql As String = ""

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

        ' This second block replaces only the connection; the command created in the first block
        ' is kept.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' With no stock code, every location is listed. Otherwise only locations with Stcard
            ' rows for that code are listed, and the Group By gives one entry per location.
            If Trim(TxtStcode.Text).Length = 0 Then
                mySql = "Select * From Locationcode Order by Locationcode "
            Else
                ' OleDb uses a positional "?" marker and binds by order, so the parameter can
                ' still be named @Stcode for every provider.
                Dim myParamName As String = If(myDatabasetype = 0, "?", "@Stcode")
                mySql = "Select Stcard.Locationcode, Locationcode.Locationdes From Stcard ,Locationcode "
                mySql = mySql & "Where Stcard.Locationcode=Locationcode.Locationcode And Stcard.Stcode = " & myParamName & " "
                mySql = mySql & "Group By Stcard.Locationcode, Locationcode.Locationdes"
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                If Trim(TxtStcode.Text).Length > 0 Then
                    Dim myParam As Object = .CreateParameter()
                    myParam.ParameterName = "@Stcode"
                    myParam.Value = TxtStcode.Text
                    .Parameters.Add(myParam)
                End If
                mySqldr = .ExecuteReader
            End With

            ComboLocationSeek.Items.Clear()
            ' "ALL" is always entry 0, so the list is never empty when the count is checked below.
            ComboLocationSeek.Items.Add("ALL")
            While mySqldr.Read = True
                ' Entries take the form "code = description", which the split below and
                ' GetLocationcodeCard parse back into the code.
                ComboLocationSeek.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            End While
            mySqldr.Close()
            myConn.Close()

            If ComboLocationSeek.Items.Count > 0 Then
                ' Branch mode selects the entry whose code equals myLocationcode. Example: ALL,
                ' "01 = Main", "02 = Shop" with myLocationcode "02" stops at index 2. If nothing
                ' matches, the loop leaves the last entry selected.
                If myWorkBranch = "Y" Then
                    For myI As Integer = 0 To ComboLocationSeek.Items.Count - 1
                        ComboLocationSeek.SelectedIndex = myI
                        Dim mySplit() As String = Split(ComboLocationSeek.Text, " = ")
                        Dim myData As String = Trim(mySplit(0))
                        If myData = myLocationcode Then
                            Exit For
                        End If
                    Next
                Else
                    ComboLocationSeek.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Scans from the second-to-last character back to the first, and each "=" found overwrites the
    ''' result, so the leftmost "=" decides. Example: "01 = Main" has "=" at position 4, giving
    ''' Mid(text, 1, 2) = "01". "ALL" has no "=" and returns "".
    ''' </summary>
    Public Function GetLocationcodeCard() As String
        Dim myI As Integer = 0
        GetLocationcodeCard = ""
        For myI = ComboLocationSeek.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationSeek.Text, myI, 1) = "=" Then GetLocationcodeCard = Mid(ComboLocationSeek.Text, 1, myI - 2)
        Next
    End Function
    ''' <summary>
    ''' Same leftmost-"=" parsing as GetLocationcodeCard, applied to ComboLocationmain.
    ''' </summary>
    Public Function GetLocationcode() As String
        Dim myI As Integer = 0
        GetLocationcode = ""
        For myI = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, myI, 1) = "=" Then GetLocationcode = Mid(ComboLocationmain.Text, 1, myI - 2)
        Next
    End Function
    ''' <summary>
    ''' The chosen file name fills the description only when it is empty, but the full path always
    ''' replaces Stdoclinkpath.
    ''' </summary>
    Private Sub RpStdoclinlpath_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStdoclinlpath.ButtonClick
        OpenFileDialog.Filter = "All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso OpenFileDialog.FileName.Length > 0 Then
            If Len(GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkdes")) = 0 Then GridViewStdoclink.SetFocusedRowCellValue(GridViewStdoclink.Columns("Stdoclinkdes"), OpenFileDialog.SafeFileName)
            GridViewStdoclink.SetFocusedRowCellValue(GridViewStdoclink.Columns("Stdoclinkpath"), OpenFileDialog.FileName)
        End If
    End Sub
    Private Sub BtnOpenlinkfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpenlinkfile.Click
        Try
            ' Process.Start hands the stored path to the shell, which opens it with its associated
            ' program; any failure is shown as a warning.
            If Len(GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkpath")) > 0 Then System.Diagnostics.Process.Start(GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkpath"))
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' KeyPreview is off while the grid has focus, so the form does not preview its keys first;
    ''' GridView_KeyDown supplies the shortcuts instead. LostFocus turns it back on.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub
    ''' <summary>
    ''' Each key test is independent: F2 save, F3 delete, F4 clear, F5 PrintData("P"), F6
    ''' PrintData("D"), F9 close, F12 switch the title mode. Ctrl+L opens the language form, passing
    ''' this form's name through myFormParameterStrA, unless myVersion is "SS".
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myForm7 As New Frm_language
                myForm7.Location = New Point(myScreenX, myScreenY)
                myForm7.ShowDialog()
                myForm7.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same KeyPreview toggle as the item grid, applied while GridViewStcard has focus.
    ''' </summary>
    Private Sub GridViewStcard_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewStcard.GotFocus
        KeyPreview = False
    End Sub
    Private Sub GridViewStcard_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewStcard.LostFocus
        KeyPreview = True
    End Sub
End Class
