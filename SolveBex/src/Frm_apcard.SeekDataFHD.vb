' Finds suppliers in View_apcard that still have an outstanding balance and lets the user open
' one. SeekDataFHD sums Totalcredit per Apcode and Apname for rows with Status 'X', optionally
' filtered by the search box, and binds the result to the seek grid. Clicking a grid row copies
' its Apcode into TxtApcode and passes it to ShowApcard, while the clear button only empties the
' search text. On each search the shared connection, command and adapter fields are rebuilt for
' the provider chosen by myDatabasetype.
Imports System
Imports System.Data
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Management
Imports System.Data.OleDb
Imports System.Object
Imports System.EventArgs
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors


Partial Public Class Frm_apcard
    Inherits System.Windows.Forms.Form

    '***********************************************************************
    '     Seek apcard เป็นการค้นหายอดค้าง
    '***********************************************************************
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
        ' Provider codes here and below are 0 for OleDb, 1 for the SQL Server client and 2 for
        ' MySQL, and the connection and the adapter must come from the same branch.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mySQL As String = ""
        Dim myDr As OleDbDataReader
        Dim myDrSql As SqlDataReader
        Dim myDrMySql As MySqlDataReader
        Dim myDs As DataSet
        ' Wraps the text in wildcards, so A01 becomes %A01% and matches any code or name that
        ' contains A01.
        Dim mySeek As String = "%" & TxtSeektopic.Text & "%"


        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            '       Find topic
            mySQL = "Select Apcode,Apname," &
            "Sum(Totalcredit) As Totalcreditmoney " &
            "From View_apcard " &
            "Where  Status = 'X' "

            If Trim(TxtSeektopic.Text) <> "" Then
                If myDatabasetype = 0 Then
                    ' OleDb uses positional ? markers, so the two values added later fill them in
                    ' order, while the other providers match them by the names @Seek1 and @Seek2.
                    mySQL += " And (Apcode Like ?" & " or " & "Apname Like ?)"
                Else
                    mySQL += " And (Apcode Like @Seek1" & " or " & "Apname Like @Seek2)"
                End If
            End If

            mySQL += " Group by Apcode,Apname "
            ' Drops suppliers whose credits net to zero, so only open balances are listed.
            mySQL += " Having Sum(Totalcredit) <> 0 "

            mySQL += " Order by Apcode "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)

            End Select

            ' Parameters are added under the same condition as the placeholders, so their count
            ' matches the markers in the SQL.
            If Trim(TxtSeektopic.Text) <> "" Then
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", mySeek)
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", mySeek)
            End If

            myDs = New DataSet
            myAdapter.Fill(myDs, "Apcard")

            ' The table name must match the one passed to Fill.
            GridControlSeekapcard.DataSource = myDs.Tables("Apcard")

            myConn.Close()

        Catch ex As Exception
            ' Closes the connection on failure as well, and Finally restores the cursor on both
            ' paths.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '========================================
    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        Me.TxtSeektopic.Text = ""
    End Sub

    '=================================================
    Private Sub GridControlSeekapcard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControlSeekapcard.Click

        ' An empty grid has no focused row, so nothing is loaded.
        If Me.GridViewSeekapcard.RowCount > 0 Then
            Me.TxtApcode.Text = Me.GridViewSeekapcard.GetFocusedRowCellValue("Apcode")
            Call ShowApcard(Me.TxtApcode.Text)
        End If
    End Sub

End Class
