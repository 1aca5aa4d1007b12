' Sets up and drives the accounts-receivable deposit form (Frm_ardeposit): preparing its grids,
' numbering new documents and opening existing ones by number. Every database routine picks its
' provider from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySql), opens the shared myConn with
' myStrConn and builds a matching adapter or command. SetTempDetail and SetTempSeek bind grids to
' results filtered on placeholder document numbers, so the grids get their column layout. The row
' buttons edit the detail grid with mChkLoop held False, so grid handlers can tell code-driven
' edits from user edits. Rundoc, the seek dialog and leaving the document-number box each lead to
' a document number being filled in or loaded.
Imports System
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Object
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Drawing
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Microsoft.Office.Interop
Partial Public Class Frm_ardeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds the detail grid to Ardepositdetail filtered on a placeholder number, then seeds it
    ''' with numbered empty rows.
    ''' </summary>
    Private Sub SetTempDetail()
        ' Stays False while rows are added in code; the Finally block sets it back to True even if
        ' a query fails.
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim tForm As String = ""
        tForm = "Select * From Ardepositdetail Where Docno='BLANK' "
        Try
            With myConn
                If (.State = ConnectionState.Open) Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(tForm, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(tForm, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(tForm, myConn)
            End Select
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Ardepositdetail")
            GridControl.DataSource = myDs.Tables("Ardepositdetail")
            ' The row count depends on form size: 15 rows normally, and 30 for "FHD", giving items
            ' 1 to 30.
            Dim xNum As Integer = 15
            If (myFormSize = "FHD") Then
                xNum = 30
            End If
            For tRow As Integer = 1 To xNum
                GridView.AddNewRow()
                ' Item is a running 1-based number that BtnAddItem_Click later continues from the
                ' last row; Part starts empty and Deposit starts at zero.
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), tRow)
                GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Deposit"), 0.0)
            Next
            GridView.MoveFirst()

            ' Reuses the open connection to fill the form-level myDsCash, which stays available
            ' after this method returns.
            tForm = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(tForm, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(tForm, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(tForm, myConn)
            End Select
            myDsCash = New DataSet
            myDsCash.Clear()
            myAdapter.Fill(myDsCash, "View_cash")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Binds the seek grid to Ardeposithead filtered on a placeholder number, which gives it the
    ''' head table's columns.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim tForm As String = ""
        Try
            With myConn
                If (.State = ConnectionState.Open) Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            tForm = "Select * from Ardeposithead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(tForm, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(tForm, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(tForm, myConn)
            End Select
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Ardeposithead")
            GridControlSeekardeposit.DataSource = myDs.Tables("Ardeposithead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Appends one row numbered after the last row's Item; for example, a last Item of 15 gives a
    ''' new row with Item 16.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        Dim tItem As Integer
        GridView.MoveLast()
        tItem = GridView.GetFocusedRowCellValue("Item")
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), tItem + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Deposit"), 0.0)
        ' The second AddNewRow moves focus off the row just filled. Deleting that focused blank
        ' row leaves only the numbered row added.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True

    End Sub
    ''' <summary>
    ''' Does nothing when the grid has no rows; otherwise deletes the focused row and recalls
    ''' UpdateSummary so the totals match the remaining rows.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        If (GridView.RowCount > 0) Then
            GridView.DeleteRow(GridView.FocusedRowHandle)
            UpdateSummary()
        End If
        mChkLoop = True
    End Sub
    ''' <summary>
    ''' KeyPreview is off while the grid has focus, so form-level key handling does not take
    ''' keystrokes meant for grid editing.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Switches the caption to add mode and sets mChkrundoc to "Y" before proposing a new document
    ''' number.
    ''' </summary>
    Private Sub BtnRundoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRundoc.Click
        Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub
    ''' <summary>
    ''' Builds the next document number from the branch's Docno row: prefix, then the branch number
    ''' and "-" when myWorkBranch is "Y", then RunDigit of the stored run plus one. For example, a
    ''' stored run of 41 passes 42 to RunDigit. Returns at once when myRunDoc is "N".
    ''' </summary>
    Private Sub Rundoc()
        If (myRunDoc = "N") Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim tSql As String = ""
        Try
            With myConn
                If (.State = ConnectionState.Open) Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb uses a positional "?" marker and the other providers use the named @BranchNo.
            ' The single parameter is added by name either way, and a Nothing branch number is
            ' sent as an empty string.
            tSql = "Select * From Docno Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = tSql
                .Connection = myConn
                .Parameters.AddWithValue("@BranchNo", If(myBranchNo, ""))
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read; if there is none, TxtDocno keeps its current
            ' text.
            mySqldr.Read()
            If (mySqldr.HasRows = True) Then
                If (myWorkBranch = "Y") Then
                    TxtDocno.Text = Trim(mySqldr("Ardepositdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr("Ardepositdocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr("Ardepositdocref")) & RunDigit(mySqldr("Ardepositdocrun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the seek dialog at myScreenX/myScreenY for "ORG" or centered for "FHD". After it
    ''' closes, a non-blank myFormParameterStrA is loaded through ShowArdeposit.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSeek.Click
        Dim myFrm As New Frm_seekardeposit
        If (myFormSize = "ORG") Then
            myFrm.Location = New Point(myScreenX, myScreenY)
        End If
        If (myFormSize = "FHD") Then
            myFrm.StartPosition = FormStartPosition.CenterScreen
        End If
        myFrm.ShowDialog(Me)
        myFrm.Dispose()
        If (Trim(myFormParameterStrA).Length > 0) Then
            ShowArdeposit(myFormParameterStrA)
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this handles TxtDocno losing focus; any non-empty text is passed to
    ''' ShowArdeposit to load that document.
    ''' </summary>
    Private Sub TxtApcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        If (TxtDocno.Text.Length > 0) Then
            ShowArdeposit(TxtDocno.Text)
        End If
    End Sub

End Class
