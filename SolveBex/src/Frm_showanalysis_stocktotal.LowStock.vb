' Lists stock items whose quantity is below their minimum or above their maximum, with a
' recalculated stock value, in a grid. The seek buttons fill the begin and end code boxes from a
' lookup dialog, and SetStgroupcode loads the group combo. GenStlowstock reads the code boxes, the
' group combo (through GetStgroupcode) and the type combo to build one query, passing every user
' value through AddParam. All database work uses the shared myConn, myCmd and myAdapter, whose
' provider classes are picked by myDatabasetype, so the connection, command and adapter must come
' from the same provider. The group combo must be loaded first, because its index 0 entry "ALL" is
' what turns the group filter off.
Imports System.Data.SqlClient
Imports System.Math
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Imports Stimulsoft.Report
Partial Public Class Frm_showanalysis_stocktotal
    Inherits System.Windows.Forms.Form

#Region "Auto Complete Others"
    ''' <summary>
    ''' Shows the item lookup dialog, placed according to myFormSize, and after it closes copies the
    ''' shared myFormParameterStrA into the begin code box; a blank value leaves the box as it was.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        Dim frm As Frm_seekstcode
        frm = New Frm_seekstcode()
        If myFormSize = "ORG" Then frm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog(Me)
        frm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Works like the begin lookup but fills the end code box.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        Dim frm As Frm_seekstcode
        frm = New Frm_seekstcode()
        If myFormSize = "ORG" Then frm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog(Me)
        frm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        Call SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Fills the group combo with "ALL" followed by one "code = description" entry per Stgroupcode
    ''' row in code order. This makes index 0 mean no group filter and gives GetStgroupcode the "="
    ''' it splits on.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim mySelectQuery As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand()
            Case 1
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand()
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection()
                myCmd = New MySql.Data.MySqlClient.MySqlCommand()
        End Select

        ' The connection is created a second time here, and it is this instance that gets opened
        ' and bound to the command below.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
            Case 1
                myConn = New SqlClient.SqlConnection()
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection()
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySelectQuery = "Select * From Stgroupcode Order by Stgroupcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySelectQuery
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboStgroupcode.Items.Clear()
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the group code from the combo text "code = description". An entry with no "=", such
    ''' as "ALL", gives an empty string.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim P As Integer
        P = 0
        GetStgroupcode = ""
        ' Mid is 1-based and the scan runs right to left, with each match overwriting the result,
        ' so the leftmost "=" wins. Length P-2 also drops the space before it: for "A01 = Raw" the
        ' "=" is at position 5 and the result is the first 3 characters, "A01".
        For P = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, P, 1) = "=" Then
                GetStgroupcode = Mid(ComboStgroupcode.Text, 1, P - 2)
            End If
        Next
    End Function

    Private Sub BtnLow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLow.Click
        Call PrintData()
    End Sub

    ''' <summary>
    ''' Builds the low or high stock query from the form filters, loads it into a DataSet, and
    ''' recomputes Cost and Sumcost for each row before binding the table to the grid. Only items
    ''' with Cuttype 'Y' are considered.
    ''' </summary>
    Private Sub GenStlowstock()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand()
            Case 1
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand()
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection()
                myCmd = New MySql.Data.MySqlClient.MySqlCommand()
        End Select
        Dim mySelectQuery As String = ""
        Dim myDataset As DataSet
        Dim myParams As New List(Of Object)


        Dim i As Integer
        Dim mySqlDataReader As OleDb.OleDbDataReader
        Dim mySqlDataReaderSql As SqlClient.SqlDataReader
        Dim mySqlDataReaderMySql As MySql.Data.MySqlClient.MySqlDataReader

        Dim myCostsum As Decimal
        Dim myCost As Decimal
        Dim myRow As Integer


        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' With myWorkBranch "Y", the quantity checked is the Stocklocation quantity at
            ' myLocationcode. Otherwise it is Stocktotal.Totalquan.
            If myWorkBranch = "Y" Then
                mySelectQuery = "Select  Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Stdcost,Stcodemain.Minquan,Stcodemain.Maxquan, "
                mySelectQuery = mySelectQuery & " Stcodemain.Costtype,Stocklocation.Quan As Remainquan, Stocktotal.Cost,Stocktotal.Sumcost "
                mySelectQuery = mySelectQuery & " From ((Stcodemain LEFT JOIN  Stocktotal ON Stcodemain.Stcode = Stocktotal.Stcode) "
                ' The location value is the first parameter because it sits in the JOIN, ahead of
                ' every WHERE value.
                mySelectQuery = mySelectQuery & " LEFT JOIN Stocklocation ON " & "(Stocklocation.Stcode = Stcodemain.Stcode AND Stocklocation.Locationcode = " & AddParam(myParams, myLocationcode) & " )) "
                mySelectQuery = mySelectQuery & " Where  Stcodemain.Cuttype ='Y' "
                ' Both codes give an inclusive range, and only one code gives an exact match on
                ' that code. Two empty boxes add no code filter.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySelectQuery = mySelectQuery & " And Stcodemain.Stcode Between " & AddParam(myParams, TxtMultibegin.Text) & " And " & AddParam(myParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mySelectQuery = mySelectQuery & " And Stcodemain.Stcode =" & AddParam(myParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mySelectQuery = mySelectQuery & " And Stcodemain.Stcode =" & AddParam(myParams, TxtMultibegin.Text) & " "
                End If

                ' Index 0 is "ALL", so only a real group entry adds this filter.
                If ComboStgroupcode.SelectedIndex > 0 Then
                    mySelectQuery = mySelectQuery & " And Stcodemain.Stgroupcode =" & AddParam(myParams, GetStgroupcode()) & " "
                End If
                ' Index 0 lists items below their minimum, and any other index lists items above
                ' their maximum. The "> 0" test drops items with no limit set. Items with no
                ' Stocklocation row count as quantity 0, so in low mode they show whenever a minimum
                ' is set.
                If ComboType.SelectedIndex = 0 Then
                    mySelectQuery = mySelectQuery & " And Stcodemain.Minquan > 0 And Stcodemain.Minquan > " & _
                                                  "CASE WHEN Stocklocation.Quan IS NULL THEN 0 ELSE Stocklocation.Quan END "
                Else
                    mySelectQuery = mySelectQuery & " And Stcodemain.Maxquan > 0 And Stcodemain.Maxquan < " & _
                                                  "CASE WHEN Stocklocation.Quan IS NULL THEN 0 ELSE Stocklocation.Quan END "
                End If
                mySelectQuery = mySelectQuery & " Order By Stcodemain.Stcode "
            Else
                mySelectQuery = "Select  Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Stdcost,Stcodemain.Minquan,Stcodemain.Maxquan, "
                mySelectQuery = mySelectQuery & " Stcodemain.Costtype,Stocktotal.Totalquan As Remainquan, Stocktotal.Cost,Stocktotal.Sumcost "
                mySelectQuery = mySelectQuery & " From Stcodemain LEFT JOIN Stocktotal ON Stcodemain.Stcode = Stocktotal.Stcode "
                mySelectQuery = mySelectQuery & " Where  Stcodemain.Cuttype ='Y' "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySelectQuery = mySelectQuery & " And Stcodemain.Stcode Between " & AddParam(myParams, TxtMultibegin.Text) & " And " & AddParam(myParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mySelectQuery = mySelectQuery & " And Stcodemain.Stcode =" & AddParam(myParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mySelectQuery = mySelectQuery & " And Stcodemain.Stcode =" & AddParam(myParams, TxtMultibegin.Text) & " "
                End If

                If ComboStgroupcode.SelectedIndex > 0 Then
                    mySelectQuery = mySelectQuery & " And Stcodemain.Stgroupcode =" & AddParam(myParams, GetStgroupcode()) & " "
                End If
                ' Same low/high rule as branch mode, but tested against Stocktotal.Totalquan;
                ' items with no Stocktotal row count as 0.
                If ComboType.SelectedIndex = 0 Then
                    mySelectQuery = mySelectQuery & " And Stcodemain.Minquan > 0 And Stcodemain.Minquan > " & _
                                                  "CASE WHEN Stocktotal.Totalquan IS NULL THEN 0 ELSE Stocktotal.Totalquan END "
                Else
                    mySelectQuery = mySelectQuery & " And Stcodemain.Maxquan > 0 And Stcodemain.Maxquan < " & _
                                                  "CASE WHEN Stocktotal.Totalquan IS NULL THEN 0 ELSE Stocktotal.Totalquan END "
                End If
                mySelectQuery = mySelectQuery & " Order By Stcodemain.Stcode "
            End If
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySelectQuery, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlCommand(mySelectQuery, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
            End Select
            ' AddParam numbered the placeholders in the order it was called, so @p1, @p2 and so on
            ' line up with them. OleDb uses "?" and binds by position, which works because values
            ' were added in the same left-to-right order as the SQL text. For example, in branch
            ' mode with both codes and a group: @p1 location, @p2 begin, @p3 end, @p4 group.
            For i = 0 To myParams.Count - 1
                myAdapter.SelectCommand.Parameters.AddWithValue("@p" & (i + 1), myParams(i))
            Next

            myDataset = New DataSet()
            myAdapter.Fill(myDataset, "Stcodemain")
            ProgressBarStock.Maximum = myDataset.Tables("Stcodemain").Rows.Count
            ProgressBarStock.Value = 0


            ' Each row is recalculated in memory, and these edits feed only the grid, not the
            ' database.
            For myRow = 0 To myDataset.Tables("Stcodemain").Rows.Count - 1

                myCostsum = 0
                myCost = 0
                ' myCostsum holds the quantity here. A missing quantity is shown as 0 and makes
                ' the value 0.
                If Not IsDBNull(myDataset.Tables("Stcodemain").Rows(myRow).Item("Remainquan")) Then
                    myCostsum = CDec(myDataset.Tables("Stcodemain").Rows(myRow).Item("Remainquan"))
                Else
                    myDataset.Tables("Stcodemain").Rows(myRow).Item("Remainquan") = 0.0
                End If
                ' Costtype "1" values stock at standard cost and copies Stdcost into Cost. "2"
                ' keeps the stored Cost (0 if missing), and "3" forces Cost to 0.
                If myDataset.Tables("Stcodemain").Rows(myRow).Item("Costtype") = "1" Then
                    If Not IsDBNull(myDataset.Tables("Stcodemain").Rows(myRow).Item("Stdcost")) Then
                        myCost = CDec(myDataset.Tables("Stcodemain").Rows(myRow).Item("Stdcost"))
                        myDataset.Tables("Stcodemain").Rows(myRow).Item("Cost") = myDataset.Tables("Stcodemain").Rows(myRow).Item("Stdcost")
                    End If
                ElseIf myDataset.Tables("Stcodemain").Rows(myRow).Item("Costtype") = "2" Then
                    If Not IsDBNull(myDataset.Tables("Stcodemain").Rows(myRow).Item("Cost")) Then
                        myCost = CDec(myDataset.Tables("Stcodemain").Rows(myRow).Item("Cost"))
                    Else
                        myDataset.Tables("Stcodemain").Rows(myRow).Item("Cost") = 0.0
                    End If
                ElseIf myDataset.Tables("Stcodemain").Rows(myRow).Item("Costtype") = "3" Then
                    myDataset.Tables("Stcodemain").Rows(myRow).Item("Cost") = 0.0
                End If
                ' Costtype "4" keeps the Sumcost read from Stocktotal. Any other type gets
                ' quantity × myCost rounded to 2 decimals: 3 × 1.237 = 3.711 becomes 3.71. A type
                ' with no rule above has myCost 0, so its Sumcost is 0.
                If myDataset.Tables("Stcodemain").Rows(myRow).Item("Costtype") <> "4" Then
                    myDataset.Tables("Stcodemain").Rows(myRow).Item("Sumcost") = Round((myCostsum * myCost), 2)
                End If
                ' The value stays within 0 to Maximum because myRow never exceeds row count − 1.
                ' With zero rows, Maximum and Value are both 0.
                ProgressBarStock.Value = myRow
            Next
            ProgressBarStock.Value = ProgressBarStock.Maximum
            GridControlStlowhigh.DataSource = myDataset.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            ' On error the grid keeps its previous data source.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    Private Function AddParam(ByVal myParams As List(Of Object), ByVal myValue As Object) As String
        myParams.Add(myValue)
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & myParams.Count
    End Function
#End Region

End Class
