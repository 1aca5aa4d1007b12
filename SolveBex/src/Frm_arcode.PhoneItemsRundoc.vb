' Handles the phone-item grid and the account code box of the form. Two buttons add or remove grid
' rows, with mChkLoop cleared while the grid is changed. The run-number button switches the form
' to Add mode and fills TxtArcode from the Docno table through the connection type chosen by
' myDatabasetype.
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Arphonetype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Arphoneno"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Arphoneext"), "")
        ' A second AddNewRow followed by deleting the focused row discards the extra blank row,
        ' leaving the first one.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' Guards against deleting when the grid is empty.
        If GridView.RowCount > 0 Then
            GridView.DeleteRow(GridView.FocusedRowHandle)
        End If
        mChkLoop = True
    End Sub
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' Form-level key preview is off while the grid has focus, so keystrokes reach the grid,
        ' and it is restored on LostFocus.
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")
        ' mChkrundoc is marked "Y" before numbering so other code can tell the code was generated.
        mChkrundoc = "Y"
        Rundoc()
    End Sub
    Private Sub Rundoc()
        Dim strSQL As String
        Dim mySqlClientdr As SqlDataReader
        Dim myMySqldr As MySqlDataReader
        Dim myOleDbdr As OleDb.OleDbDataReader

        ' Numbering is skipped entirely when myRunDoc is "N".
        If myRunDoc = "N" Then Exit Sub
        Select Case myDatabasetype
            Case ConDb.Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case ConDb.SqlServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case ConDb.Mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        strSQL = ""
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSQL = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With
            ' Only the first Docno row is read; the next number is Arcoderun plus one, e.g. 41
            ' gives RunDigit(42).
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Branch mode inserts "00-" between the prefix and the number.
                If myWorkBranch = "Y" Then
                    TxtArcode.Text = Trim(mySqldr("Arcoderef")) + "00-" + RunDigit(mySqldr("Arcoderun") + 1)
                Else
                    TxtArcode.Text = Trim(mySqldr("Arcoderef")) + RunDigit(mySqldr("Arcoderun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The connection is closed on failure too, so the next call starts closed.
            myConn.Close()
        End Try
    End Sub
    Private Sub TxtArcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtArcode.Leave
        ' Empty text skips the lookup.
        If TxtArcode.Text.Length > 0 Then ShowArcode(TxtArcode.Text)
    End Sub

End Class
