' Builds and shows a stock analysis of items whose projected quantity falls below their minimum or
' rises above their maximum. GenStlowstock pulls each item's opening remainder plus later
' stock-card movements in one grouped query, then works out the projected quantity and unit cost
' per item in code. Only items past the chosen limit go into the grid. The group combo that
' filters the query is filled by SetStgroupcode and read back by GetStgroupcode. The code-range
' text boxes are filled through the shared lookup form, and all steps use the shared connection,
' command and adapter fields selected by myDatabasetype.
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.Data
Imports System

Partial Public Class Frm_showanalysis
    Inherits System.Windows.Forms.Form

    Private Function AddSqlParam(ByVal mParams As List(Of String), ByVal mValue As String) As String
        mParams.Add(mValue)
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & (mParams.Count - 1)
    End Function

    ''' <summary>
    ''' Builds the low/high stock grid. The query totals are computed in code, one row at a time,
    ''' and a row is kept only if it passes the min or max test picked in ComboType.
    ''' </summary>
    Private Sub GenStlowstock()
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 'Sql
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim dsx As DataSet
        Dim dssumary As DataSet
        Dim mSql As String = ""
        Dim mParams As New List(Of String)

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Movements are counted from the day after myStdayprocess. Earlier quantities come
            ' from the Stcoderemain remainder.
            Dim StartdayStock As Date = DateAdd(DateInterval.Day, 1, myStdayprocess)

            mSql = " SELECT   Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Minquan,Stcodemain.Maxquan,Stcodemain.Costtype,Max(Stcardsum.Insumcost) As Insumcosts, "
            mSql &= " Stcodemain.Stdcost, Max(Stcardsum.Instock) As Instocks, Max(Stcardsum.Outstock) AS Outstocks,Sum(Stcoderemain.Stremain) As Stremains, "
            ' These multiply by zero to create the Cost, Sumcost and Remainquan columns. The
            ' result table then has those columns ready to be filled in the loop below.
            mSql &= " Sum(Stcodemain.Stdcost*0) As Cost,Sum(Stcodemain.Stdcost*0) As Sumcost,  "
            mSql &= " Sum(Stcoderemain.Stremainsumcost) As Stremainsumcosts,Sum(Stcodemain.Stdcost*0) As Remainquan  "
            mSql &= " FROM  ((Stcodemain LEFT OUTER JOIN "
            mSql &= " (SELECT Stcard.Stcode, Sum(Stcard.Insumcost) As Insumcost, Sum(Stcard.Instock) As Instock, Sum(Stcard.Outstock) As Outstock FROM Stcard WHERE Stcard.Days >= " & SeekDate(StartdayStock) & " GROUP BY Stcard.Stcode) AS Stcardsum ON Stcodemain.Stcode = Stcardsum.Stcode) LEFT OUTER JOIN "
            mSql &= " Stcoderemain ON Stcodemain.Stcode = Stcoderemain.Stcode) "
            mSql &= " Where  Stcodemain.Stcode<>'' "
            ' If both codes are given, they form an inclusive range. If only one is given, it is
            ' matched exactly.
            If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                mSql &= " And Stcodemain.Stcode Between " & AddSqlParam(mParams, TxtMultibegin.Text) & " And " & AddSqlParam(mParams, TxtMultiend.Text) & " "
            ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                mSql &= " And Stcodemain.Stcode =" & AddSqlParam(mParams, TxtMultiend.Text) & " "
            ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                mSql &= " And Stcodemain.Stcode =" & AddSqlParam(mParams, TxtMultibegin.Text) & " "
            End If
            ' Index 0 is the "ALL" entry added by SetStgroupcode, so no group filter is applied
            ' for it.
            If ComboStgroupcode.SelectedIndex > 0 Then
                mSql &= " And Stcodemain.Stgroupcode =" & AddSqlParam(mParams, GetStgroupcode()) & " "
            End If
            ' Index 0 means the minimum check. Only items with a minimum set are read then;
            ' otherwise only items with a maximum set are read.
            If ComboType.SelectedIndex = 0 Then
                mSql &= " And Stcodemain.Minquan >0 "
            Else
                mSql &= " And Stcodemain.Maxquan >0 "
            End If
            If myWorkBranch = "Y" Then
                mSql &= " And Stcoderemain.Locationcode = " & AddSqlParam(mParams, myLocationcode) & " "
            End If
            mSql &= " And Stcodemain.Cuttype ='Y' "
            mSql &= " Group by Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Costtype,Stcodemain.Stdcost,Stcodemain.Minquan,Stcodemain.Maxquan "
            mSql &= " Order By Stcodemain.Stcode "


            Select Case myDatabasetype
                Case 0 	'Access	
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case 1 'Sql
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                Case 2 'mysql
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            ' Parameters are added in list order under the same @pN names used in the text. For
            ' OleDb the names don't matter, only the order does.
            For P As Integer = 0 To mParams.Count - 1
                myAdapter.SelectCommand.Parameters.AddWithValue("@p" & P, mParams(P))
            Next

            dsx = New DataSet
            dssumary = New DataSet


            myAdapter.SelectCommand.CommandTimeout = 420
            ' The first fill is used only to get the result schema. It is cleared at once and then
            ' takes only the rows that pass the test.
            myAdapter.Fill(dsx, "Stcodemain")
            myAdapter.Fill(dssumary, "Stcodemain")
            dsx.Clear()
            ProgressBar.Value = 0
            ProgressBar.Maximum = dssumary.Tables("Stcodemain").Rows.Count
            Dim myremains As Decimal
            Dim myinstock As Decimal
            Dim myremainquan As Decimal
            Dim myRemainsumcost As Decimal
            Dim myOutstock As Decimal
            Dim myInsumcost As Decimal
            Dim mycost As Decimal
            Dim myStremainsumcost As Decimal
            Dim dre As DataRow
            ' Example: remains 10, instock 5, outstock 12 gives a projected quantity of 3. Card
            ' cost 50 plus remainder cost 100, divided by 15 units, gives a unit cost of 10 and a
            ' Sumcost of 30. With Minquan 5 the row is kept, because 3 < 5.
            For I As Integer = 0 To dssumary.Tables("Stcodemain").Rows.Count - 1
                ' The totals are reset for each item. Null aggregates from the outer joins stay at
                ' zero.
                myremains = 0
                myinstock = 0
                myremainquan = 0
                myRemainsumcost = 0
                myOutstock = 0
                myInsumcost = 0
                mycost = 0
                myStremainsumcost = 0
                If Not IsDBNull(dssumary.Tables("Stcodemain").Rows(I)("Stremains")) Then
                    myremains = dssumary.Tables("Stcodemain").Rows(I)("Stremains")
                End If
                If Not IsDBNull(dssumary.Tables("Stcodemain").Rows(I)("Instocks")) Then
                    myinstock = dssumary.Tables("Stcodemain").Rows(I)("Instocks")
                End If
                If Not IsDBNull(dssumary.Tables("Stcodemain").Rows(I)("Outstocks")) Then
                    myOutstock = dssumary.Tables("Stcodemain").Rows(I)("Outstocks")
                End If
                If Not IsDBNull(dssumary.Tables("Stcodemain").Rows(I)("Insumcosts")) Then
                    myInsumcost = dssumary.Tables("Stcodemain").Rows(I)("Insumcosts")
                End If
                If Not IsDBNull(dssumary.Tables("Stcodemain").Rows(I)("Stremainsumcosts")) Then
                    myStremainsumcost = dssumary.Tables("Stcodemain").Rows(I)("Stremainsumcosts")
                End If

                myremainquan = myremains + myinstock - myOutstock
                ' Despite its name, this is a quantity (units received plus units remaining). It
                ' is the divisor for the weighted average cost.
                myRemainsumcost = myinstock + myremains
                myInsumcost = myInsumcost + myStremainsumcost
                ' With no units on hand or received, the cost stays 0, which avoids a division by
                ' zero.
                If myRemainsumcost > 0 Then
                    mycost = myInsumcost / myRemainsumcost
                End If
                ' Costtype "1" replaces the average with the standard cost. Costtype "3" forces a
                ' cost of zero.
                If dssumary.Tables("Stcodemain").Rows(I)("Costtype") = "1" Then
                    mycost = dssumary.Tables("Stcodemain").Rows(I)("Stdcost")
                ElseIf dssumary.Tables("Stcodemain").Rows(I)("Costtype") = "3" Then 'ยกยอด
                    mycost = 0
                End If
                ' Rounds half away from zero, so 2.345 becomes 2.35 rather than banker's 2.34.
                mycost = Math.Round(mycost, 2, MidpointRounding.AwayFromZero)
                If ComboType.SelectedIndex = 0 Then
                    If myremainquan < dssumary.Tables("Stcodemain").Rows(I)("Minquan") Then
                        dre = dsx.Tables("Stcodemain").NewRow
                        dre("Stcode") = dssumary.Tables("Stcodemain").Rows(I)("Stcode")
                        dre("Stdes") = dssumary.Tables("Stcodemain").Rows(I)("Stdes")
                        dre("Cost") = mycost
                        dre("Sumcost") = myremainquan * mycost
                        dre("Minquan") = dssumary.Tables("Stcodemain").Rows(I)("Minquan")
                        dre("Maxquan") = dssumary.Tables("Stcodemain").Rows(I)("Maxquan")
                        dre("Stremains") = myremains
                        dre("Instocks") = myinstock
                        dre("Outstocks") = myOutstock
                        dre("Remainquan") = myremainquan
                        dsx.Tables("Stcodemain").Rows.Add(dre)
                    End If
                Else
                    ' Maximum mode: only items projected above Maxquan are listed. A projection
                    ' equal to the limit is not listed in either mode.
                    If myremainquan > dssumary.Tables("Stcodemain").Rows(I)("Maxquan") Then
                        dre = dsx.Tables("Stcodemain").NewRow
                        dre("Stcode") = dssumary.Tables("Stcodemain").Rows(I)("Stcode")
                        dre("Stdes") = dssumary.Tables("Stcodemain").Rows(I)("Stdes")
                        dre("Cost") = mycost
                        dre("Sumcost") = myremainquan * mycost
                        dre("Minquan") = dssumary.Tables("Stcodemain").Rows(I)("Minquan")
                        dre("Maxquan") = dssumary.Tables("Stcodemain").Rows(I)("Maxquan")
                        dre("Stremains") = myremains
                        dre("Instocks") = myinstock
                        dre("Outstocks") = myOutstock
                        dre("Remainquan") = myremainquan
                        dsx.Tables("Stcodemain").Rows.Add(dre)
                    End If
                End If

                ' The bar follows the zero-based row index, so it is set to Maximum after the loop
                ' to show completion.
                ProgressBar.Value = I
            Next
            ProgressBar.Value = ProgressBar.Maximum
            GridControlStlowhigh.DataSource = dsx.Tables("Stcodemain")

            myConn.Close()
        Catch ex As Exception
            ' On any failure, the message is shown and the shared connection is closed. The grid
            ' keeps its earlier source.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Opens the code lookup modally and reads its pick from the shared myFormParameterStrA. A
    ''' blank value leaves the begin code unchanged.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        Dim fnew As New Frm_seekstcode
        fnew.Location = New Point(myScreenX, myScreenY)
        fnew.ShowDialog(Me)
        fnew.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same as the begin lookup, but fills the end of the code range.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        Dim fnew As New Frm_seekstcode
        fnew.Location = New Point(myScreenX, myScreenY)
        fnew.ShowDialog(Me)
        fnew.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Reloads the group list, which also resets the selection to "ALL".
    ''' </summary>
    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Fills ComboStgroupcode with "ALL" first, then one "code = description" entry per group in
    ''' code order. GetStgroupcode depends on that exact format.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim mSql As String = ""
        Select Case myDatabasetype
            Case 0 'access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 'sql
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDbConnection
            Case 1 'Sql
                myConn = New SqlConnection
            Case 2 'mysql
                myConn = New MySqlConnection
        End Select


        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' The reader is held in the shared mySqldr field and must be closed before the
                ' connection is closed.
                mySqldr = .ExecuteReader
            End With
            ComboStgroupcode.Items.Clear()
            ComboStgroupcode.Items.Add("ALL")
            While mySqldr.Read
                ComboStgroupcode.Items.Add(mySqldr("Stgroupcode") & " = " & mySqldr("Stgroupdes"))
            End While
            mySqldr.Close()
            myConn.Close()
            ' "ALL" is always present at this point, so this always selects index 0.
            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the group code part of the combo text, found by looking for "=" and dropping the
    ''' space before it. Example: "A01 = Parts" has "=" at position 5, so Mid(text, 1, 3) gives
    ''' "A01". It returns "" when no "=" is found.
    ''' </summary>
    Function GetStgroupcode() As String
        Dim I As Integer = 0
        Dim mxresult As String = ""
        ' The scan runs from right to left, and each match overwrites the result, so the leftmost
        ' "=" wins. The last character is never checked.
        For I = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, I, 1) = "=" Then
                mxresult = Mid(ComboStgroupcode.Text, 1, I - 2)
            End If
        Next
        Return mxresult
    End Function


    ''' <summary>
    ''' Prints through PrintData.
    ''' </summary>
    Private Sub BtnLow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLow.Click
        PrintData()
    End Sub

End Class
