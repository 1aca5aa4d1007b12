' Loads into the grid every Arcode and Arname with its summed Totalcredit from View_arcard,
' limited to status 'X' rows with no Refarinvoice, after the user picks criteria in a search
' dialog. The dialog returns its choices through the shared myFormParameterStr values; the
' add-card handler turns them into a caption, then calls ShowCard to query and ShowDetail to
' refresh. ShowCard reuses the shared connection, command and adapter fields, picking the provider
' from myDatabasetype.
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class Frm_calcinvoice
    Inherits System.Windows.Forms.Form

    Private Sub TxtDocday_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles TxtDocday.EditValueChanged
        ShowArinvoice()
    End Sub

    Private Sub BtnAddcard_Click(sender As System.Object, e As System.EventArgs) Handles BtnAddcard.Click
        Dim wSeekcard As New Frm_seekcalcarcard
        ' "ORG" places the dialog at the stored screen point; "FHD" centres it.
        If myFormSize = "ORG" Then wSeekcard.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then wSeekcard.StartPosition = FormStartPosition.CenterScreen
        wSeekcard.ShowDialog(Me)
        wSeekcard.Dispose()
        ' Index 1 is the text after the first "=", so myFormParameterStrD needs at least one "=".
        Dim wTitle() As String = Split(myFormParameterStrD, "=")
        ' A blank myFormParameterStrA leaves the caption and grid unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            ' "0" shows the title alone; any other value appends the range StrB-StrC.
            If myFormParameterStrA = "0" Then
                LbCondition.Text = wTitle(1)
            Else
                LbCondition.Text = wTitle(1) & "  " & myFormParameterStrB & "-" & myFormParameterStrC
            End If
            LbCondition.ForeColor = Color.Blue
            ShowCard(myFormParameterStrA)
            ShowDetail()
        End If
    End Sub
    Private Sub ShowCard(mChktype As String)
        ' 0 is OleDb, 1 is SQL Server, 2 is MySQL; any other value keeps whatever objects were
        ' there before.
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
        Dim mDs As DataSet
        Dim wSQLSTR As String = ""
        Dim I, J As Integer
        Try
            With myConn
                ' Closing first lets the connection string be reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            wSQLSTR = "Select Arcode,Arname,Sum(Totalcredit) As Totalall "
            wSQLSTR += "  From View_arcard "
            wSQLSTR += " Where Status ='X' "
            ' Only "1" adds the date filter. StrB and StrC must parse with CDate, and Between
            ' includes both ends.
            If mChktype = "1" Then
                wSQLSTR += " And Dateline Between " & SeekDate(CDate(myFormParameterStrB)) & " And " & SeekDate(CDate(myFormParameterStrC)) & " "
            End If
            wSQLSTR += " And Refarinvoice = '' "
            wSQLSTR += " And Totalcredit >0 "
            wSQLSTR += " Group By Arcode,Arname "
            wSQLSTR += " Order by Arcode "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(wSQLSTR, myConn, myTr)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(wSQLSTR, myConn, myTr)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(wSQLSTR, myConn, myTr)
            End Select

            mDs = New DataSet
            myAdapter.Fill(mDs, "View_arcard")
            GridControl.DataSource = mDs.Tables("View_arcard")
            GridView.UpdateTotalSummary()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnRemoveItem_Click(sender As System.Object, e As System.EventArgs) Handles BtnRemoveItem.Click
        ' Removes the row from the bound in-memory table only; ShowDetail then recalculates from
        ' what remains.
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ShowDetail()
    End Sub

End Class
