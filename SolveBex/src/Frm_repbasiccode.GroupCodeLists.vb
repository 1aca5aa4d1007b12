' Loads lookup lists from the database into combo boxes on the report form and turns the chosen
' entry back into a bare code. Each Set routine builds a provider-specific connection and command
' from myDatabasetype, opens it with myStrConn, and reads rows through the form-level reader
' mySqldr. The group lists get an "ALL" entry followed by "code = description" lines. The matching
' Get function parses that text, so its Set routine must have filled the combo before the Get
' result means anything. The Set routines share the form-level myConn, myCmd and mySqldr fields,
' so each call replaces the connection and command left by the previous one.
Imports Microsoft.Office.Interop
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient


Partial Public Class Frm_repbasiccode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ComboArgroupcode from the Argroupcode table ordered by code, leaving the "ALL" entry
    ''' selected on success.
    ''' </summary>
    Private Sub SetArgroupcode()
        Dim strSql As String = ""
        ' Picks the OleDb, SqlClient or MySql classes to match myDatabasetype; if the value
        ' matches none of the three cases, myConn and myCmd keep their previous objects.
        Select Case myDatabasetype
            Case Is = DbType.Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = DbType.SqlServer
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = DbType.MySql
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        ' Creates a second, fresh connection of the same provider type, so the object opened below
        ' is this one and not the one made just above.
        Select Case myDatabasetype
            Case Is = DbType.Access
                myConn = New OleDb.OleDbConnection
            Case Is = DbType.SqlServer
                myConn = New SqlClient.SqlConnection
            Case Is = DbType.MySql
                myConn = New MySqlClient.MySqlConnection
        End Select

        Dim mydatareader As OleDb.OleDbDataReader
        Dim mySqlreader As SqlClient.SqlDataReader
        Dim myMySqlreader As MySqlClient.MySqlDataReader
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' Closes a still-open connection before its ConnectionString is changed, since
                ' ADO.NET only allows setting the string while the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strSql = "Select * From Argroupcode Order by Argroupcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                ' The reader is stored in the form-level mySqldr field and is closed before the
                ' connection on the success path.
                mySqldr = .ExecuteReader
            End With

            ComboArgroupcode.Items.Clear()

            ' "ALL" always sits at index 0; GetArgroupcode returns an empty string for it because
            ' it contains no "=".
            ComboArgroupcode.Items.Add("ALL")
            Do While mySqldr.Read()
                ' Each row becomes "code = description", e.g. code A01 with description Retail
                ' gives "A01 = Retail"; GetArgroupcode depends on this exact " = " separator.
                ComboArgroupcode.Items.Add(mySqldr.Item("Argroupcode") & " = " & mySqldr.Item("Argroupdes"))
            Loop

            mySqldr.Close()
            myConn.Close()

            ' Always true on this path because "ALL" was added, so every refresh resets the
            ' selection to "ALL".
            If ComboArgroupcode.Items.Count > 0 Then
                ComboArgroupcode.SelectedIndex = 0
            End If

        Catch ex As Exception
            ' On any failure, such as a bad connection string or a missing table, the error text
            ' is appended to mErrorMsg and shown. The combo may keep its old items or hold a
            ' partial list, depending on where the failure happened.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the code part of ComboArgroupcode's text, or an empty string when the text has no
    ''' "=" (such as "ALL").
    ''' </summary>
    Function GetArgroupcode() As String
        Dim mm As Int32 = 0
        GetArgroupcode = ""

        ' Walks the text right to left with 1-based Mid positions and overwrites the result at
        ' each "=", so the leftmost "=" wins; the final character is never checked. For "A01 =
        ' Retail" (length 12) the "=" is at position 5, and Mid(text, 1, 3) yields "A01", dropping
        ' the space before the separator.
        For mm = ComboArgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboArgroupcode.Text, mm, 1) = "=" Then
                GetArgroupcode = Mid(ComboArgroupcode.Text, 1, mm - 2)
            End If
        Next
    End Function
    ''' <summary>
    ''' Reloads the Apgroupcode list on demand.
    ''' </summary>
    Private Sub BtnRefreshAp_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefreshAp.Click
        SetApgroupcode()
    End Sub

    ''' <summary>
    ''' Same sequence as SetArgroupcode, reading Apgroupcode and Apgroupdes from the Apgroupcode
    ''' table into ComboApgroupcode.
    ''' </summary>
    Private Sub SetApgroupcode()
        Dim strSql As String = ""
        Select Case myDatabasetype
            Case Is = DbType.Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = DbType.SqlServer
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = DbType.MySql
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case Is = DbType.Access
                myConn = New OleDb.OleDbConnection
            Case Is = DbType.SqlServer
                myConn = New SqlClient.SqlConnection
            Case Is = DbType.MySql
                myConn = New MySqlClient.MySqlConnection
        End Select

        Dim mydatareader As OleDb.OleDbDataReader
        Dim mySqlreader As SqlClient.SqlDataReader
        Dim myMySqlreader As MySqlClient.MySqlDataReader
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strSql = "Select * From Apgroupcode Order by Apgroupcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboApgroupcode.Items.Clear()

            ComboApgroupcode.Items.Add("ALL")
            Do While mySqldr.Read()
                ComboApgroupcode.Items.Add(mySqldr.Item("Apgroupcode") & " = " & mySqldr.Item("Apgroupdes"))
            Loop

            mySqldr.Close()
            myConn.Close()

            If ComboApgroupcode.Items.Count > 0 Then
                ComboApgroupcode.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Extracts the text before the leftmost "=" in ComboApgroupcode, minus the preceding space, in
    ''' the same way as GetArgroupcode; "ALL" gives an empty string.
    ''' </summary>
    Function GetApgroupcode() As String
        Dim mm As Int32 = 0
        GetApgroupcode = ""

        For mm = ComboApgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboApgroupcode.Text, mm, 1) = "=" Then
                GetApgroupcode = Mid(ComboApgroupcode.Text, 1, mm - 2)
            End If
        Next
    End Function

    ''' <summary>
    ''' This button reloads only the Stgroupcode list.
    ''' </summary>
    Private Sub BtnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefresh.Click
        SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Same sequence as SetArgroupcode against the Stgroupcode table, filling ComboStgroupcode with
    ''' Stgroupcode and Stgroupdes pairs.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim strSql As String = ""
        Select Case myDatabasetype
            Case Is = DbType.Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = DbType.SqlServer
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = DbType.MySql
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case Is = DbType.Access
                myConn = New OleDb.OleDbConnection
            Case Is = DbType.SqlServer
                myConn = New SqlClient.SqlConnection
            Case Is = DbType.MySql
                myConn = New MySqlClient.MySqlConnection
        End Select

        Dim mydatareader As OleDb.OleDbDataReader
        Dim mySqlreader As SqlClient.SqlDataReader
        Dim myMySqlreader As MySqlClient.MySqlDataReader
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strSql = "Select * From Stgroupcode Order by Stgroupcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboStgroupcode.Items.Clear()

            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read()
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop

            mySqldr.Close()
            myConn.Close()

            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Parses ComboStgroupcode's text like GetArgroupcode, returning the text before the leftmost
    ''' "=" without the space in front of it.
    ''' </summary>
    Function GetStgroupcode() As String
        Dim mm As Int32 = 0
        GetStgroupcode = ""

        For mm = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, mm, 1) = "=" Then
                GetStgroupcode = Mid(ComboStgroupcode.Text, 1, mm - 2)
            End If
        Next
    End Function
    ''' <summary>
    ''' Reloads the Stitem list from Stcodecount on demand.
    ''' </summary>
    Private Sub BtnRefreshstitem_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefreshstitem.Click
        SetStitem()
    End Sub

    ''' <summary>
    ''' Fills ComboStcount with item values from Stcodecount; unlike the group lists, it adds no
    ''' "ALL" entry and no description.
    ''' </summary>
    Private Sub SetStitem()
        Dim strSql As String = ""
        Select Case myDatabasetype
            Case Is = DbType.Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = DbType.SqlServer
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = DbType.MySql
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case Is = DbType.Access
                myConn = New OleDb.OleDbConnection
            Case Is = DbType.SqlServer
                myConn = New SqlClient.SqlConnection
            Case Is = DbType.MySql
                myConn = New MySqlClient.MySqlConnection
        End Select

        Dim mydatareader As OleDb.OleDbDataReader
        Dim mySqlreader As SqlClient.SqlDataReader
        Dim myMySqlreader As MySqlClient.MySqlDataReader
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Group by collapses repeated Stitem rows, so each item appears once, in sorted order.
            strSql = "Select Stitem From Stcodecount Group by Stitem Order by Stitem "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboStcount.Items.Clear()

            Do While mySqldr.Read()
                ComboStcount.Items.Add(mySqldr.Item("Stitem"))
            Loop

            mySqldr.Close()
            myConn.Close()

            ' This check matters here because there is no "ALL" entry: with no rows the combo
            ' stays empty, and setting SelectedIndex to 0 would throw.
            If ComboStcount.Items.Count > 0 Then
                ComboStcount.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs StatisticalData, then GenChartActiveCustomer, then GenChartCustomerlevel, in that
    ''' order, on a single click.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(sender As System.Object, e As System.EventArgs) Handles BtnGenSaleyear.Click
        StatisticalData()
        GenChartActiveCustomer()
        GenChartCustomerlevel()
    End Sub

End Class
