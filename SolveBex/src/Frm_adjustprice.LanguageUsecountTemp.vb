' Sets up the price-adjustment form's layout, its captions and the empty tables its grids are
' bound to. Formsizemode picks one of two fixed layouts from myFormSize, and the FHD layout also
' applies a second caption file and binds the seek grid. SetLanguage reads a per-form caption file
' and stores the message strings, including mErrorMsg, which the error boxes of the loading
' methods put in front of the exception text. ClearText resets the input controls and then reloads
' the group list, the use-count list and the main grid, and a change in either combo box reloads
' the main grid again. Each loader puts a new connection, of the kind chosen by myDatabasetype (0
' OleDb, 1 SQL Server, 2 MySQL), in the shared myConn field.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors

Imports MySql.Data.MySqlClient

Partial Public Class Frm_adjustprice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the exact values ORG and FHD change anything, so any other myFormSize keeps the
    ''' designer sizes and the FHD tab's visibility. In both layouts the grid keeps width 975, and
    ''' the progress bar moves down by the same 265 pixels that the grid grows (grid height 404 to
    ''' 669, bar top 503 to 768).
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            GridControl.Size = New Size(975, 404)
            ProgressBar.Location = New Point(13, 503)
            TabControlFHD.Visible = False
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New Size(975, 669)
            ProgressBar.Location = New Point(13, 768)
            ' The FHD tab and the seek grid take their captions from a separate file, and the seek
            ' grid is bound only in this layout.
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub

    Private Sub SetLanguage()
        Dim fileload As String, readline As String
        Dim splitline() As String, StArg As String
        fileload = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(fileload) Then
            Exit Sub
        End If
        ' The lists are emptied only after the file is known to exist, so a missing file leaves
        ' the designer items in place.
        ComboAdjprice.Items.Clear()
        ComboPricetype.Items.Clear()
        Using MyReader As New System.IO.StreamReader(fileload)
            readline = MyReader.ReadLine
            Do Until readline Is Nothing
                ' Each line is comma separated. The trimmed first field is a tag that picks the
                ' helper, and lines with any other tag are ignored.
                splitline = Split(readline, ",")
                StArg = Trim(splitline(0))
                Select Case StArg
                    Case Is = "LAB", "BTN", "CHB", "TOT", "GRB", "TAB"
                        ShowLangText(Me, TabControl, ToolTip, splitline)
                    Case Is = "RBT"
                        ShowLangRadio(Me, TabControl, splitline)
                    Case Is = "CMB"
                        ShowLangCombo(Me, TabControl, splitline)
                    Case Is = "FRM"
                        ShowLangForm(Me, splitline)
                    Case Is = "TST", "TSP"
                        ShowLangToolStrip(Me, splitline)
                    Case Is = "GRD"
                        ShowLangGrid(Me, GridView, splitline)
                    Case Is = "MSG"
                        ' For MSG lines the second field decides which message variable gets the
                        ' text. The mErrorMsg set here is the prefix used by the error boxes in
                        ' the loaders below.
                        If splitline(1) = "ADD" Then mAddMsg = ShowLangMSG(splitline(1), splitline)
                        If splitline(1) = "WAN" Then mWarningMsg = ShowLangMSG(splitline(1), splitline)
                        If splitline(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(splitline(1), splitline)
                        If splitline(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(splitline(1), splitline)
                        If splitline(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(splitline(1), splitline)
                        If splitline(1) = "ERR" Then mErrorMsg = ShowLangMSG(splitline(1), splitline)
                End Select
                readline = MyReader.ReadLine
                ' Reading stops at the first blank line as well as at the end of the file, because
                ' Trim turns Nothing into an empty string and this check then ends the loop.
                If Trim(readline).Length = 0 Then Exit Do
            Loop
            MyReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Uses the same line format as SetLanguage but reads the FHD file and aims at TabControlFHD
    ''' and the seek grid. It sets no message strings and clears no combo lists.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim fileload As String, readline As String
        Dim splitline() As String, StArg As String, ilang As Integer = 0, StMsg As String = ""
        fileload = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not System.IO.File.Exists(fileload) Then
            Exit Sub
        End If
        Using MyReader As New System.IO.StreamReader(fileload)
            readline = MyReader.ReadLine
            Do Until readline Is Nothing
                splitline = Split(readline, ",")
                StArg = Trim(splitline(0))
                Select Case StArg
                    Case Is = "LAB", "BTN", "CHB", "TOT", "GRB", "TAB"
                        ShowLangText(Me, TabControlFHD, ToolTip, splitline)
                    Case Is = "RBT"
                        ShowLangRadio(Me, TabControlFHD, splitline)
                    Case Is = "CMB"
                        ShowLangCombo(Me, TabControlFHD, splitline)
                    Case Is = "FRM"
                        ShowLangForm(Me, splitline)
                    Case Is = "TST", "TSP"
                        ShowLangToolStrip(Me, splitline)
                    Case Is = "GRD"
                        ShowLangGrid(Me, GridViewSeekstcode, splitline)
                End Select
                readline = MyReader.ReadLine
                If Trim(readline).Length = 0 Then Exit Do
            Loop
            MyReader.Close()
        End Using
    End Sub

    Private Sub ClearText()
        TxtStcodebegin.Text = ""
        TxtStcodeend.Text = ""
        ComboAdjprice.SelectedIndex = 0
        TxtAdjpercent.Value = 0
        TxtAdjmoney.Value = 0
        ' Maps the default price type to a list position, e.g. C gives index 3, and anything other
        ' than A to E selects index 0. When the index actually changes,
        ' ComboPricetype_SelectedIndexChanged fires and reloads the grid.
        If myPricetype = "A" Then
            ComboPricetype.SelectedIndex = 1
        ElseIf myPricetype = "B" Then
            ComboPricetype.SelectedIndex = 2
        ElseIf myPricetype = "C" Then
            ComboPricetype.SelectedIndex = 3
        ElseIf myPricetype = "D" Then
            ComboPricetype.SelectedIndex = 4
        ElseIf myPricetype = "E" Then
            ComboPricetype.SelectedIndex = 5
        Else
            ComboPricetype.SelectedIndex = 0
        End If
        ChkFixprice.Checked = False
        ' These run after the fields are reset, so the reloaded lists and grid start from the
        ' cleared state. SetTemp runs last, even if the event-driven reloads have already run it.
        Call SetStgroupcode()
        Call SetUsecount()
        Call SetTemp()
    End Sub

    Private Sub SetUsecount()
        Dim StQuery As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Try

            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            StQuery = "Select Stitem From Stcodecount Group by Stitem Order by Stitem "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StQuery
                .Connection = myConn
                ' CloseConnection ties the connection to the reader, so closing mySqldr also
                ' closes myConn.
                mySqldr = .ExecuteReader(CommandBehavior.CloseConnection)
            End With
            ComboUsecount.Items.Clear()
            ' ALL goes ahead of the grouped Stitem values, so the list is never empty and index 0
            ' always selects ALL. Setting that index can fire ComboUsecount_SelectedIndexChanged,
            ' which reloads the grid.
            ComboUsecount.Items.Add("ALL")
            Do While mySqldr.Read()
                ComboUsecount.Items.Add(mySqldr.Item("Stitem"))
            Loop
            mySqldr.Close()
            If ComboUsecount.Items.Count > 0 Then ComboUsecount.SelectedIndex = 0
        Catch myerror As Exception
            MessageBox.Show(mErrorMsg & myerror.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Changing the price type rebuilds the main grid's binding through SetTemp.
    ''' </summary>
    Private Sub ComboPricetype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPricetype.SelectedIndexChanged
        Call SetTemp()
    End Sub

    ''' <summary>
    ''' Changing the use-count filter rebuilds the main grid's binding the same way.
    ''' </summary>
    Private Sub ComboUsecount_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboUsecount.SelectedIndexChanged
        Call SetTemp()
    End Sub

    Private Sub SetTemp()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim StQuery As String = "", myDataset As DataSet
        ' Every alias copies Stdcost, which gives ten old and adjusted price columns for types A
        ' to E plus Stitem, each with Stdcost's type. The WHERE clause filters on one literal
        ' code, so the grid gets this column layout with only the rows that carry that code.
        StQuery = "Select Stcodemain.*,Stdcost AS OldpriceA, Stdcost AS AdjpriceA, Stdcost AS OldpriceB, Stdcost AS AdjpriceB, "
        StQuery &= " Stdcost AS OldpriceC, Stdcost AS AdjpriceC, Stdcost AS OldpriceD, Stdcost AS AdjpriceD, Stdcost AS OldpriceE, Stdcost AS AdjpriceE, "
        StQuery &= " Stdcost AS Stitem From Stcodemain Where Stcode='XXXXXBLANKXXXX' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The adapter matches the connection kind. Because myConn is already open, Fill leaves
            ' it open, so it is closed explicitly after binding and again in Finally.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(StQuery, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(StQuery, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(StQuery, myConn)
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Stcodemain")
            ' Binding replaces the table the grid showed before, so rows from an earlier load
            ' disappear from view.
            GridControl.DataSource = myDataset.Tables("Stcodemain")
            myConn.Close()
        Catch myerror As Exception
            MessageBox.Show(mErrorMsg & myerror.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the seek grid to a table with Stcodemain's columns, filtered on a single literal code.
    ''' In this form it is called only from Formsizemode in the FHD layout.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim StQuery As String = "", myDataset As DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            StQuery = "Select * from Stcodemain Where Stcode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(StQuery, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(StQuery, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(StQuery, myConn)
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Stcodemain")
            GridControlSeekstcode.DataSource = myDataset.Tables("Stcodemain")
            myConn.Close()
        Catch myerror As Exception
            MessageBox.Show(mErrorMsg & myerror.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Reloads the group list on demand by calling SetStgroupcode alone.
    ''' </summary>
    Private Sub BtnRefreshstgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshstgroup.Click
        Call SetStgroupcode()
    End Sub
End Class
