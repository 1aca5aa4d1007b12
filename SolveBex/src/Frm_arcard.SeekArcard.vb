' Lists customers from View_arcard with status 'X' and their summed Totalcredit in the seek grid,
' filtered by the search box, and clicking a row loads that customer. SeekDataFHD picks OleDb, SQL
' Server or MySQL classes from myModule.myDatabasetype and builds the query with placeholders that
' suit that provider. AddSeekParameter then binds the search text to those placeholders. The
' connection, command and adapter are form-level fields shared with the rest of the class.
Imports System.Data.OleDb
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Print
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups rows per customer and keeps only customers whose credit total is nonzero, ordered by
    ''' Arcode.
    ''' </summary>
    Private Sub SeekDataFHD()
        Dim myDs As DataSet
        Dim myStr As String = ""
        Dim myRd As OleDbDataReader
        Dim mySqlRd As SqlDataReader
        Dim myMySqlRd As MySqlDataReader
        Cursor.Current = Cursors.WaitCursor
        Select Case myModule.myDatabasetype
            Case 0 : myConn = New OleDbConnection : myCmd = New OleDbCommand
            Case 1 : myConn = New SqlConnection : myCmd = New SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            myStr = "Select Arcode,Arname,Sum(Totalcredit) As Totalcreditmoney" & _
            " From View_arcard Where  Status = 'X' "
            If Trim(TxtSeekarcard.Text) <> "" Then
                ' OleDb binds by position, so the two ? markers take the parameters in the order
                ' they are added; the names matter only for the other providers.
                If myModule.myDatabasetype = 0 Then
                    myStr &= " And (Arcode Like ? or Arname Like ?)"
                Else
                    myStr &= " And (Arcode Like @Seek1 or Arname Like @Seek2)"
                End If
            End If

            myStr &= " Group by Arcode,Arname "
            myStr &= " Having Sum(Totalcredit) <> 0 "
            myStr &= " Order by Arcode "
            Select Case myModule.myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(myStr, myConn)
                Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            If Trim(TxtSeekarcard.Text) <> "" Then
                ' Both patterns wrap the raw text in %, so "AB" becomes "%AB%" and matches any
                ' code or name that contains AB.
                AddSeekParameter(myAdapter.SelectCommand, "@Seek1", "%" & TxtSeekarcard.Text & "%")
                AddSeekParameter(myAdapter.SelectCommand, "@Seek2", "%" & TxtSeekarcard.Text & "%")
            End If
            myDs = New DataSet
            myAdapter.Fill(myDs, "Arcard")
            GridControlSeekarcard.DataSource = myDs.Tables("Arcard")
            myConn.Close()
            ' Exit Sub still runs the Finally block, so the cursor is reset on success as well as
            ' on error.
            Exit Sub
        Catch myExcept As Exception
            MessageBox.Show(mErrorMsg & myExcept.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds the parameter through the IDbCommand factory, so one routine serves all three
    ''' providers.
    ''' </summary>
    Private Sub AddSeekParameter(ByVal cmd As IDbCommand, ByVal name As String, ByVal value As String)
        Dim myParam As IDbDataParameter = cmd.CreateParameter()
        myParam.ParameterName = name
        myParam.Value = value
        cmd.Parameters.Add(myParam)
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekarcard.Text = ""
    End Sub

    Private Sub GridViewSeekarcard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GridViewSeekarcard.Click
        ' The RowCount check keeps an empty grid from being read; Arcode comes from the focused
        ' row, whichever cell was clicked.
        If GridViewSeekarcard.RowCount > 0 Then
            TxtArcode.Text = Me.GridViewSeekarcard.GetFocusedRowCellValue("Arcode")
            ShowArcard(TxtArcode.Text)
        End If
    End Sub
End Class
