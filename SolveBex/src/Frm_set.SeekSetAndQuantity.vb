' Fills and reads the set form's fields: the location-code list, set quantity and cost totals, a
' search over saved set headers, and a generated set serial number. Each database routine picks
' the OleDb, SQL Server or MySQL classes by myDatabasetype and reuses the shared myConn, myCmd and
' myAdapter fields, opening them with myStrConn and closing them before it returns. The location
' list holds entries in the form "code = description", which GetLocation turns back into the bare
' code. Clicking a search result copies its Docno into TxtDocno and hands it to ShowSet.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient
Imports DevExpress.LookAndFeel

Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists every Locationcode row as "code = description" in ComboSetLocationcode and looks up
    ''' the description of the current myLocationcode; in branch mode only that one entry is left.
    ''' </summary>
    Private Sub SetLocationcodeCard()

        Dim mmyQuerry, mLocationdes As String
        Dim ud As Integer

        ' The command object comes from this block; the connection made here is replaced by the
        ' next block with a new one of the same provider type.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim myDat As OleDbDataReader
        Dim mySDat As SqlDataReader
        Dim myMDat As MySqlDataReader

        Select Case myDatabasetype
            Case 0   'ACCESS                                               
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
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

            mmyQuerry = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mmyQuerry
                .Connection = myConn
                ' mySqldr is a shared field that takes the reader of whichever provider is in use.
                mySqldr = .ExecuteReader
            End With

            ComboSetLocationcode.Items.Clear()

            If Trim$(myLocationcode).Length > 0 Then ComboSetLocationcode.Items.Add(myLocationcode)

            mLocationdes = ""
            While mySqldr.Read = True
                ComboSetLocationcode.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                ' If no row matches myLocationcode, mLocationdes stays empty; if several match,
                ' the last one wins.
                If mySqldr.Item("Locationcode") = myLocationcode Then mLocationdes = mySqldr.Item("Locationdes")
            End While
            mySqldr.Close()
            myConn.Close()

            ' When myLocationcode is not blank, index 0 is that bare code (added above), not a
            ' "code = description" entry.
            If ComboSetLocationcode.Items.Count > 0 Then ComboSetLocationcode.SelectedIndex = 0
            ' With no matching row this still shows "code = " with an empty description.
            If myWorkBranch = "Y" Then
                ComboSetLocationcode.Items.Clear()
                ComboSetLocationcode.Items.Add(myLocationcode & " = " & mLocationdes)
                ComboSetLocationcode.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns the text before the first "=" that it finds, less the one character just before it;
    ''' if there is no "=", it returns "". Example: "A01 = Main" has "=" at position 5, so it
    ''' returns Mid(…, 1, 3) = "A01".
    ''' </summary>
    Public Function GetLocation(ByVal mLocation As String)
        Dim mystring As String
        Dim I As Integer = 0
        mystring = ""
        ' Mid$ is 1-based and the loop runs downward, so each later hit overwrites the earlier
        ' one; the last character is never checked.
        For I = mLocation.Length - 1 To 1 Step -1
            If Mid$(mLocation, I, 1) = "=" Then
                mystring = Mid$(mLocation, 1, I - 2)
            End If
        Next I

        Return mystring
    End Function

    ''' <summary>
    ''' For SN types starting with N or F, the input quantity scales both cost and quantity.
    ''' Example: input 3, cost 2.5 and cut 4 give a total cost of 7.5 and a quantity of 12.
    ''' </summary>
    Private Sub TxtSetinputquan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSetinputquan.Leave
        If Mid$(ComboSetSNtype.Text, 1, 1) = "N" Or Mid$(ComboSetSNtype.Text, 1, 1) = "F" Then
            TxtTotalsetcost.Value = TxtSetinputquan.Value * TxtSetcost.Value
            TxtSetquan.Value = TxtSetinputquan.Value * TxtSetcut.Value

        Else
            ' Other types are limited to one unit; values of 1 or less are left as they are.
            If TxtSetinputquan.Value > 1 Then
                MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TxtSetinputquan.Value = 1
                TxtSetquan.Value = 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the total without checking the SN type, unlike the quantity handler.
    ''' </summary>
    Private Sub TxtSetcost_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSetcost.Leave
        TxtTotalsetcost.Value = TxtSetinputquan.Value * TxtSetcost.Value
    End Sub

    Private Sub BtnGenQuan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenQuan.Click
        Dim mQuan, z As Decimal
        Dim I As Integer

        If GridView.RowCount = 0 Then Exit Sub
        If Mid$(ComboSetSNtype.Text, 1, 1) = "Y" Then Exit Sub
        ' An input quantity of 0 or 1 is skipped because multiplying by 1 would change nothing.
        If TxtSetinputquan.Value = 0 Or TxtSetinputquan.Value = 1 Then Exit Sub

        mQuan = 0 : z = 0
        For I = 0 To GridView.RowCount - 1
            If Trim$(GridView.GetRowCellValue(I, GridView.Columns("Stcode"))).Length > 0 Then
                If GridView.GetRowCellValue(I, GridView.Columns("SNtype")) = "N" Then
                    mQuan = GridView.GetRowCellValue(I, GridView.Columns("Quan"))
                    ' Each click multiplies the current grid value again: with input 5, a Quan of
                    ' 2 becomes 10, and a second click makes it 50.
                    If mQuan > 0 Then
                        z = mQuan * TxtSetinputquan.Value
                        GridView.SetRowCellValue(I, GridView.Columns("Quan"), z)
                    End If
                End If
            End If
        Next I

    End Sub

    Private Sub BtnSeekset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekset.Click
        SeekDataFHD()
    End Sub
    ''' <summary>
    ''' Loads Sethead rows into GridControlSeekset, filtered by the date range when the search box
    ''' is blank and otherwise by a substring match on Docno or Setdes.
    ''' </summary>
    Private Sub SeekDataFHD()
        Dim mysql As String = ""
        Dim ds As DataSet
        Dim ud As Integer
        Dim mSeekname1, mSeekname2 As String

        Cursor.Current = Cursors.WaitCursor
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim myDat As OleDbDataReader
        Dim mySDat As SqlDataReader
        Dim myMDat As MySqlDataReader


        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Docno <> '' leaves out headers with an empty document number and gives the later
            ' "And" clauses a WHERE to attach to.
            mysql = "Select * From Sethead Where Docno <> '' "

            If Trim(TxtSeekset.Text) = "" Then

                ' The text that SeekDate returns is placed directly into the SQL string.
                mysql = mysql & " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                ' OleDb binds "?" markers by position, so the two parameters must be added in the
                ' same order; the other providers bind by the @ names.
                If myDatabasetype = 0 Then
                    mSeekname1 = "?" : mSeekname2 = "?"
                Else
                    mSeekname1 = "@Seek1" : mSeekname2 = "@Seek2"
                End If
                mysql = mysql & " And (Docno Like " & mSeekname1 & " or Setdes Like " & mSeekname2 & ")"
            End If
            mysql = mysql + " Order by Days,Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mysql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlCommand(mysql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mysql, myConn)
            End Select

            ' The blank check trims the text, but the pattern uses it untrimmed, so " ab "
            ' searches for "% ab %".
            If Trim(TxtSeekset.Text) <> "" Then
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekset.Text & "%")
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekset.Text & "%")
            End If

            ds = New DataSet()
            myAdapter.Fill(ds, "Sethead")

            GridControlSeekset.DataSource = ds.Tables("Sethead")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekset.Text = ""
    End Sub

    ''' <summary>
    ''' Does nothing on an empty result grid; otherwise it loads the focused header by its Docno.
    ''' </summary>
    Private Sub GridViewSeekset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekset.Click
        If GridViewSeekset.RowCount > 0 Then
            TxtDocno.Text = GridViewSeekset.GetFocusedRowCellValue("Docno")
            ShowSet(TxtDocno.Text)
        End If
    End Sub

    Private Sub BtnRundocLot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundocLot.Click
        If Trim(TxtSetcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim dDate As String = ""
        ' The escaped slashes keep "/" as a literal separator whatever the culture, so element 2
        ' of the split is always the year.
        dDate = TxtDays.DateTime.ToString("dd\/MM\/yyyy")

        ' The serial is the set code, a dash, the year from TxtDays, then the current month and
        ' day padded to two digits, then the current time with its colons removed (14:05:09 gives
        ' 140509).
        TxtSetSN.Text = TxtSetcode.Text & "-" & dDate.Split("/")(2) & IIf(Date.Now.Month < 10, "0" & Date.Now.Month, Date.Now.Month) & IIf(Date.Now.Day < 10, "0" & Date.Now.Day, Date.Now.Day) & Replace(Date.Now.ToLongTimeString, ":", "")
        TxtSetSN.Focus()

    End Sub

End Class
