' Fills four filter combo boxes for a stock-total report (stock group, location, brand and color)
' from their lookup tables, and turns the chosen entry back into a bare code. Each Set method
' picks an OleDb, SQL Server or MySQL provider from myDatabasetype, opens myStrConn, reads the
' whole table ordered by code, and lists "ALL" followed by "code = description" entries. The
' matching Get method parses that text, so a Set must fill its combo before the Get can return a
' code. All four Set methods reuse the same myConn, myCmd and mySqldr fields, so each call
' replaces the objects left by the previous one.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class Frm_repstcode_stocktotal
    Inherits System.Windows.Forms.Form

#Region "Set Stgroupcode To ComboStgroupcode"
    ''' <summary>
    ''' Loads every Stgroupcode row into ComboStgroupcode and leaves "ALL" selected; errors are
    ''' shown to the user rather than thrown.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim ordString As String = ""
        ' Values 0, 1 and 2 choose the provider; any other value matches no case, and myConn and
        ' myCmd keep whatever they last held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection()
                myCmd = New MySqlCommand
        End Select

        ' This replaces the connection created just above with a fresh, unopened one of the same
        ' provider, while myCmd from the first Select is kept.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
            Case 1
                myConn = New SqlClient.SqlConnection()
            Case 2
                myConn = New MySqlConnection()
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' A new connection starts closed, so this Close only matters if myConn still
                ' refers to an already open object.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Select * must return the Stgroupcode and Stgroupdes columns read in the loop below.
            ordString = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = ordString
                .Connection = myConn

                mySqldr = .ExecuteReader
            End With

            With ComboStgroupcode
                .Items.Clear()
                ' "ALL" is always item 0 and contains no "=", so GetStgroupcode returns an empty
                ' string for it.
                .Items.Add("ALL")
                While (mySqldr.Read())
                    ' The " = " separator, with a space on each side, is the format that
                    ' GetStgroupcode relies on when it cuts the code back out.
                    .Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
                End While
                mySqldr.Close()
                myConn.Close()
                ' The count is always at least 1 here because "ALL" was added first, so the combo
                ' resets to "ALL" after each load.
                If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0

            End With

        Catch ex As Exception
            ' If the failure comes after Items.Clear, the combo keeps only "ALL" and any rows read
            ' before the error, with nothing selected.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' The cursor goes back to normal on both the success and the error path.
            Cursor.Current = Cursors.Default
        End Try

    End Sub
#End Region

#Region "Get Stgroupcode"
    ''' <summary>
    ''' Returns the code part of the current ComboStgroupcode text, or "" when the text has no "="
    ''' (such as "ALL" or empty text).
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim X As Integer = 0
        Dim ss As String = ""

        ' The loop walks backward over positions Length-1 down to 1 and overwrites ss at each "=".
        ' The leftmost "=" therefore wins, so an "=" inside a description cannot shorten the
        ' result. Empty text gives an upper bound of -1, and the loop does not run.
        For X = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, X, 1) = "=" Then
                ' X-2 drops the "=" and the space before it. For "A1 = Group", the "=" is at
                ' position 4, so Mid takes 2 characters and gives "A1".
                ss = Mid(ComboStgroupcode.Text, 1, X - 2)
            End If
        Next
        GetStgroupcode = ss
    End Function
#End Region

#Region "Set Locationcode To ComboLocationmain"
    ''' <summary>
    ''' Uses the same steps as SetStgroupcode, this time with the Locationcode table and
    ''' ComboLocationmain.
    ''' </summary>
    Private Sub SetLocationcode()
        Dim ordString As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection()
                myCmd = New MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
            Case 1
                myConn = New SqlClient.SqlConnection()
            Case 2
                myConn = New MySqlConnection()
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ordString = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = ordString
                .Connection = myConn

                mySqldr = .ExecuteReader
            End With

            With ComboLocationmain
                .Items.Clear()
                .Items.Add("ALL")
                While (mySqldr.Read())
                    ' The Locationcode and Locationdes columns are joined with " = ", which
                    ' GetLocationcode parses.
                    .Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                End While
                mySqldr.Close()
                myConn.Close()
                If ComboLocationmain.Items.Count > 0 Then ComboLocationmain.SelectedIndex = 0

            End With

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
#End Region

#Region "Get Locationcode"
    ''' <summary>
    ''' Uses the same backward scan as GetStgroupcode: the leftmost "=" decides the cut, and "ALL"
    ''' gives "".
    ''' </summary>
    Public Function GetLocationcode() As String
        Dim X As Integer = 0
        Dim ss As String = ""

        For X = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, X, 1) = "=" Then
                ss = Mid(ComboLocationmain.Text, 1, X - 2)
            End If
        Next
        GetLocationcode = ss
    End Function
#End Region

#Region "Set Brandcode To ComboBrandcode"
    ''' <summary>
    ''' Uses the same steps as SetStgroupcode, this time with the Brandcode table and
    ''' ComboBrandcode.
    ''' </summary>
    Private Sub SetBrandcode()
        Dim ordString As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection()
                myCmd = New MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
            Case 1
                myConn = New SqlClient.SqlConnection()
            Case 2
                myConn = New MySqlConnection()
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ordString = "Select * From Brandcode Order by Brandcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = ordString
                .Connection = myConn

                mySqldr = .ExecuteReader
            End With

            With ComboBrandcode
                .Items.Clear()
                .Items.Add("ALL")
                While (mySqldr.Read())
                    ' The Brandcode and Branddes columns form "code = description", the text
                    ' GetBrandcode later splits.
                    .Items.Add(mySqldr.Item("Brandcode") & " = " & mySqldr.Item("Branddes"))
                End While
                mySqldr.Close()
                myConn.Close()
                If ComboBrandcode.Items.Count > 0 Then ComboBrandcode.SelectedIndex = 0

            End With

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
#End Region

#Region "Get Brandcode"
    ''' <summary>
    ''' Cuts ComboBrandcode's text before its leftmost "=", minus one space. "B7 = Shoes" yields
    ''' "B7".
    ''' </summary>
    Public Function GetBrandcode() As String
        Dim X As Integer = 0
        Dim ss As String = ""

        For X = ComboBrandcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboBrandcode.Text, X, 1) = "=" Then
                ss = Mid(ComboBrandcode.Text, 1, X - 2)
            End If
        Next
        GetBrandcode = ss
    End Function
#End Region

#Region "Set Colorcode To ComboColorcode"
    ''' <summary>
    ''' Uses the same steps as SetStgroupcode, this time with the Colorcode table and
    ''' ComboColorcode.
    ''' </summary>
    Private Sub SetColorcode()
        Dim ordString As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection()
                myCmd = New MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
            Case 1
                myConn = New SqlClient.SqlConnection()
            Case 2
                myConn = New MySqlConnection()
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ordString = "Select * From Colorcode Order by Colorcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = ordString
                .Connection = myConn

                mySqldr = .ExecuteReader
            End With

            With ComboColorcode
                .Items.Clear()
                .Items.Add("ALL")
                While (mySqldr.Read())
                    ' The Colorcode and Colordes columns are joined with " = " so that
                    ' GetColorcode can recover the code.
                    .Items.Add(mySqldr.Item("Colorcode") & " = " & mySqldr.Item("Colordes"))
                End While
                mySqldr.Close()
                myConn.Close()
                If ComboColorcode.Items.Count > 0 Then ComboColorcode.SelectedIndex = 0

            End With

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
#End Region

#Region "Get Colorcode"
    ''' <summary>
    ''' Parses ComboColorcode the same way as the other Get methods, returning "" for "ALL" or for
    ''' text with no "=".
    ''' </summary>
    Public Function GetColorcode() As String
        Dim X As Integer = 0
        Dim ss As String = ""

        For X = ComboColorcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboColorcode.Text, X, 1) = "=" Then
                ss = Mid(ComboColorcode.Text, 1, X - 2)
            End If
        Next
        GetColorcode = ss
    End Function
#End Region

End Class
