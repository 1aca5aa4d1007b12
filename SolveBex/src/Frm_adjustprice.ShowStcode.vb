' Loads stock-code rows into an editable price-adjustment grid. ShowStcode opens a connection of
' the configured database type and fills an empty Stcodemain-shaped table to get the grid's column
' layout. It then queries View_stcode using filters taken from the form's text boxes and combos,
' copies each result row into that table and binds the table to GridControl. AddParam keeps filter
' values in a list whose order matches their placeholders in the SQL text. The save button hands
' control to EditData.
Partial Public Class Frm_adjustprice
    Inherits System.Windows.Forms.Form

    Private Function AddParam(ByVal params As List(Of Object), ByVal value As Object) As String
        params.Add(value)
        If myDatabasetype = DatabaseType.MsAccess Then Return "?"
        Return "@p" & (params.Count - 1)
    End Function

    Private Sub ShowStcode()
        'Set Database conntion
        Select Case myDatabasetype
            Case DatabaseType.MsAccess
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case DatabaseType.MsSql
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DatabaseType.MySql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Try
            'Open database Conntion
            With myConn
                ' An open connection is closed first because ADO.NET does not allow
                ' ConnectionString to be changed while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim Q1 As String = ""
            ' Multiplying Stdcost by zero gives numeric old and adjusted price columns for A to E,
            ' and Stdcost is aliased as Stitem, so the table gets every column the grid needs
            ' beyond Stcodemain's own.
            Q1 = "Select Stcodemain.*,(Stdcost * 0) AS OldpriceA, (Stdcost * 0)  AS AdjpriceA, (Stdcost * 0)  AS OldpriceB, (Stdcost * 0)  AS AdjpriceB, "
            Q1 = Q1 & " (Stdcost * 0)  AS OldpriceC, (Stdcost * 0)  AS AdjpriceC, (Stdcost * 0)  AS OldpriceD, (Stdcost * 0)  AS AdjpriceD,  "
            Q1 = Q1 & " (Stdcost * 0)  AS OldpriceE, (Stdcost * 0)  AS AdjpriceE,Stdcost AS Stitem "
            ' The placeholder code is meant to match no record, so the fill yields only the column
            ' schema, ready to receive copied rows.
            Q1 = Q1 & " From Stcodemain Where Stcode='XXXXXBLANKXXXX' "

            'Define Command for open recordset
            Select Case myDatabasetype
                Case DatabaseType.MsAccess
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Q1, myConn)
                Case DatabaseType.MsSql
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Q1, myConn)
                Case DatabaseType.MySql
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Q1, myConn)
            End Select
            Dim myDS1 As DataSet = New DataSet
            myAdapter.Fill(myDS1, "Stcodemain")

            Dim Params As New List(Of Object)
            ' Rows with an empty Stcode are always excluded, and each filter below is appended
            ' with And.
            Q1 = "Select * From View_stcode Where Stcode<> ''  "
            ' When both codes are filled they form an inclusive range. When only one is filled,
            ' that code is matched exactly, and when neither is filled no code filter is added.
            If TxtStcodebegin.Text <> "" And TxtStcodeend.Text <> "" Then
                Q1 = Q1 & " And Stcode Between " & AddParam(Params, TxtStcodebegin.Text) & " And " & AddParam(Params, TxtStcodeend.Text) & " "
            ElseIf TxtStcodebegin.Text = "" And TxtStcodeend.Text <> "" Then
                Q1 = Q1 & " And Stcode =" & AddParam(Params, TxtStcodeend.Text) & " "
            ElseIf TxtStcodebegin.Text <> "" And TxtStcodeend.Text = "" Then
                Q1 = Q1 & " And Stcode=" & AddParam(Params, TxtStcodebegin.Text) & " "
            End If
            'Combo Department
            If ComboStgroupcode.SelectedIndex > 0 Then
                Q1 = Q1 & " And Stgroupcode= " & AddParam(Params, GetStgroupcode()) & " "
            End If

            If ComboUsecount.SelectedIndex > 0 Then
                ' The count goes into the SQL as a literal number rather than a parameter, so
                ' non-numeric text makes CInt throw and the Catch below reports it.
                Q1 = Q1 & " And Stitem= " & CInt(ComboUsecount.Text) & " "
            End If


            Q1 = Q1 & " Order By Stcode, Stitem "


            'Define Command for open recordset
            Select Case myDatabasetype
                Case DatabaseType.MsAccess
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Q1, myConn)
                Case DatabaseType.MsSql
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Q1, myConn)
                Case DatabaseType.MySql
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Q1, myConn)
            End Select
            ' Values are bound in the order they were added. OleDb ignores the names and fills
            ' each "?" by position, so the query must add values in the same order as their
            ' placeholders.
            For p As Integer = 0 To Params.Count - 1
                myAdapter.SelectCommand.Parameters.AddWithValue("@p" & p, Params(p))
            Next
            Dim myDS As DataSet = New DataSet
            myAdapter.Fill(myDS, "View_stcode")

            Dim rs As DataRow
            For i As Integer = 0 To myDS.Tables("View_stcode").Rows.Count - 1
                rs = myDS1.Tables("Stcodemain").NewRow
                rs("Stcode") = myDS.Tables("View_stcode").Rows(i).Item("Stcode")
                rs("Stdes") = myDS.Tables("View_stcode").Rows(i).Item("Stdes")
                rs("Stitem") = myDS.Tables("View_stcode").Rows(i).Item("Stitem")
                ' The view's Usecount goes into Stcount, and each Oldprice column takes the
                ' matching Price column, for example PriceC into OldpriceC.
                rs("Stcount") = myDS.Tables("View_stcode").Rows(i).Item("Usecount")
                rs("OldpriceA") = myDS.Tables("View_stcode").Rows(i).Item("PriceA")
                ' Adjusted prices start at 0.0 so the user can enter them in the grid.
                rs("AdjpriceA") = 0.0
                rs("OldpriceB") = myDS.Tables("View_stcode").Rows(i).Item("PriceB")
                rs("AdjpriceB") = 0.0
                rs("OldpriceC") = myDS.Tables("View_stcode").Rows(i).Item("PriceC")
                rs("AdjpriceC") = 0.0
                rs("OldpriceD") = myDS.Tables("View_stcode").Rows(i).Item("PriceD")
                rs("AdjpriceD") = 0.0
                rs("OldpriceE") = myDS.Tables("View_stcode").Rows(i).Item("PriceE")
                rs("AdjpriceE") = 0.0

                myDS1.Tables("Stcodemain").Rows.Add(rs)

            Next

            GridControl.DataSource = myDS1.Tables("Stcodemain")

            myConn.Close()
        Catch ex As Exception
            ' Any failure, such as a bad count or a database error, shows mErrorMsg followed by
            ' the exception text and then closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        EditData()
    End Sub
End Class
