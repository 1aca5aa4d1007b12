' Fills the Stgroupcode, Locationcode, Brandcode and Colorcode filter drop-downs from their lookup
' tables, reads the selected code back out of each, and resets the two top-sale charts to labelled
' placeholder series. Each Set routine creates a connection and command for the provider chosen by
' myDatabasetype, opens it with myStrConn, and reads every row of one table into a combo as "code
' = description" under a leading ALL entry. The matching Get function parses the combo's current
' text back to its code, so it depends on the format its Set routine wrote. All four Set routines
' reassign the shared myConn, myCmd and mySqldr variables, so they recreate them at the start of
' each load.
Imports DevExpress.XtraCharts
Imports MySql.Data

Partial Public Class Frm_repstcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Names the first five series of each top-sale chart A to E and any further series "Unnamed",
    ''' then leaves every series holding exactly one point.
    ''' </summary>
    Private Sub ClearChart()
        Dim Labels() = New String() {"A", "B", "C", "D", "E"}
        'Series
        For i = 0 To ChartTopsaleProductCount.Series.Count - 1
            Dim s As Series = ChartTopsaleProductCount.Series(i)
            ' Example: with seven series, indexes 0 to 4 become A to E and indexes 5 and 6 are
            ' both named "Unnamed", so series names can repeat.
            If i < Labels.Length Then
                s.Name = Labels(i)
            Else
                s.Name = "Unnamed"
            End If
            'Data
            s.Points.Clear()
            ' Each series keeps a single placeholder point whose argument is the same text as
            ' its name.
            Dim p As New SeriesPoint(s.Name)
            s.Points.Add(p)
        Next
        ' Applies the same renaming and reset to the amount chart, so both charts end up with the
        ' same series names.
        For i = 0 To ChartTopsaleProductAmount.Series.Count - 1
            Dim s As Series = ChartTopsaleProductAmount.Series(i)
            If i < Labels.Length Then
                s.Name = Labels(i)
            Else
                s.Name = "Unnamed"
            End If
            'Data
            s.Points.Clear()
            Dim p As New SeriesPoint(s.Name)
            s.Points.Add(p)
        Next
    End Sub
    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
       ' Only the Stgroupcode list is reloaded here; the other three lists are filled by their own
       ' Set routines.
       Call SetStgroupcode()
    End Sub
    ''' <summary>
    ''' Reloads ComboStgroupcode from the Stgroupcode table. Any failure, from opening the
    ''' connection through reading rows, is shown in a message box prefixed with mErrorMsg rather
    ''' than passed to the caller.
    ''' </summary>
    Private Sub SetStgroupcode()

        Dim StrSql As String = ""

        ' 0 selects OleDb, 1 SqlClient and 2 MySql; the command and the connection must come from
        ' the same provider for the command to run on it.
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
        ' A second connection object replaces the one just created, so the connection opened below
        ' is this one.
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
                ' ADO.NET allows the connection string to be changed only while the connection is
                ' closed.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            StrSql = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                ' The reader is tied to myConn, which is why it is closed before the connection
                ' below.
                mySqldr = .ExecuteReader
            End With

            ComboStgroupcode.Items.Clear()
            ' ALL goes in first so it sits at index 0; it contains no "=", so GetStgroupcode
            ' returns an empty string while it is selected.
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read
                ' Example: a row with Stgroupcode A01 and Stgroupdes Shoes becomes "A01 = Shoes";
                ' GetStgroupcode relies on this " = " separator.
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            ' After a successful load the count is at least 1 because of ALL, so the first entry
            ' is selected.
            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' On failure the combo may keep ALL plus whatever rows were read before the error, and
            ' its selection is not reset.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the code part of the combo text. The loop runs from the second-to-last character
    ''' down to the first and overwrites the result at each "=", so the leftmost "=" wins and an "="
    ''' inside the description does not cut the code. Trace: in "A01 = Shoes" the "=" is at position
    ''' 5, so Mid(text, 1, 3) gives "A01", dropping the space before it. With no "=" (ALL or empty
    ''' text) the result stays empty.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim X As Integer = 0
        GetStgroupcode = ""
        For X = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, X, 1) = "=" Then
                GetStgroupcode = Mid(ComboStgroupcode.Text, 1, X - 2)
            End If
        Next
    End Function
    ''' <summary>
    ''' Same load pattern as SetStgroupcode, filling ComboLocationmain from the Locationcode table
    ''' with Locationcode and Locationdes.
    ''' </summary>
    Private Sub SetLocationcode()

        Dim StrSql As String = ""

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
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            StrSql = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' Clearing first keeps repeated loads from duplicating entries; ALL again lands at
            ' index 0.
            ComboLocationmain.Items.Clear()
            ComboLocationmain.Items.Add("ALL")
            Do While mySqldr.Read
                ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboLocationmain.Items.Count > 0 Then
                ComboLocationmain.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Parses ComboLocationmain the same way as GetStgroupcode: the leftmost "=" decides, the text
    ''' up to two characters before it is returned, and it returns an empty string when there is no
    ''' "=".
    ''' </summary>
    Public Function GetLocationcode() As String
        Dim X As Integer = 0
        GetLocationcode = ""
        For X = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, X, 1) = "=" Then
                GetLocationcode = Mid(ComboLocationmain.Text, 1, X - 2)
            End If
        Next
    End Function
    ''' <summary>
    ''' Same load pattern as SetStgroupcode, filling ComboBrandcode from the Brandcode table with
    ''' Brandcode and Branddes.
    ''' </summary>
    Private Sub SetBrandcode()

        Dim StrSql As String = ""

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
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            StrSql = "Select * From Brandcode Order by Brandcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboBrandcode.Items.Clear()
            ComboBrandcode.Items.Add("ALL")
            Do While mySqldr.Read
                ' Entries read "Brandcode = Branddes", the format GetBrandcode splits on.
                ComboBrandcode.Items.Add(mySqldr.Item("Brandcode") & " = " & mySqldr.Item("Branddes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboBrandcode.Items.Count > 0 Then
                ComboBrandcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text before the leftmost " = " in ComboBrandcode, or an empty string for ALL or
    ''' any text without "=".
    ''' </summary>
    Public Function GetBrandcode() As String
        Dim X As Integer = 0
        GetBrandcode = ""
        For X = ComboBrandcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboBrandcode.Text, X, 1) = "=" Then
                GetBrandcode = Mid(ComboBrandcode.Text, 1, X - 2)
            End If
        Next
    End Function
    ''' <summary>
    ''' Same load pattern as SetStgroupcode, filling ComboColorcode from the Colorcode table with
    ''' Colorcode and Colordes.
    ''' </summary>
    Private Sub SetColorcode()

        Dim StrSql As String = ""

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
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            StrSql = "Select * From Colorcode Order by Colorcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboColorcode.Items.Clear()
            ComboColorcode.Items.Add("ALL")
            Do While mySqldr.Read
                ' Entries read "Colorcode = Colordes", the format GetColorcode splits on.
                ComboColorcode.Items.Add(mySqldr.Item("Colorcode") & " = " & mySqldr.Item("Colordes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboColorcode.Items.Count > 0 Then
                ComboColorcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text before the leftmost " = " in ComboColorcode; for "R1 = Red" the "=" is at
    ''' position 4, so Mid(text, 1, 2) gives "R1".
    ''' </summary>
    Public Function GetColorcode() As String
        Dim X As Integer = 0
        GetColorcode = ""
        For X = ComboColorcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboColorcode.Text, X, 1) = "=" Then
                GetColorcode = Mid(ComboColorcode.Text, 1, X - 2)
            End If
        Next
    End Function
End Class
