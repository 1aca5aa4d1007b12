' Fills a group-code combo from the Stgroupcode table, reads the chosen code back out of the combo
' text, adds and removes grid rows, and opens a stock-code lookup dialog. The "code = description"
' text that SetStgroupcode builds is what GetStgroupcode parses, so the two formats must change
' together. Both grid edits set mChkLoop to False while they run and back to True afterwards. The
' connection, command and reader are shared fields that each call reuses.
#Region "Imports"

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System

#End Region

Partial Public Class Frm_updatestock
    Inherits System.Windows.Forms.Form

#Region "SetStgroupcode"
    Private Sub SetStgroupcode()
        Dim mSelectcommand As String = ""

        'Generate object myConn and myCmd
        Select Case (myDatabasetype)
            ' Picks the connection and command classes that match myDatabasetype. The second
            ' Select below creates the connection again.
            Case TClientDataSet.Ole_Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case TClientDataSet.Sql_Server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case TClientDataSet.MySql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        'Generate myConn
        Select Case (myDatabasetype)
            Case TClientDataSet.Ole_Access
                myConn = New OleDb.OleDbConnection
            Case TClientDataSet.Sql_Server
                myConn = New SqlClient.SqlConnection
            Case TClientDataSet.MySql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            'Open myConn
            With myConn
                ' Close first, because a connection string cannot be set on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'Open Stgroupcode
            'Create myCmd
            mSelectcommand = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSelectcommand
                .Connection = myConn
                'Run Command
                mySqldr = .ExecuteReader
            End With
            ComboStgroupcode.Items.Clear()
            ' "ALL" is always index 0, so the selection made further down starts the combo on ALL.
            ComboStgroupcode.Items.Add("ALL")
            While mySqldr.Read
                ' Each entry reads "code = description", for example "A01 = Tools".
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            End While
            mySqldr.Close()
            myConn.Close()


            'Select First Row
            If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0


        Catch ex As Exception
            ' If an error happens part way through reading, the combo keeps whatever rows were
            ' already added.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "GetStgroupcode"
    Public Function GetStgroupcode() As String
        Dim mLen As Integer = 0
        GetStgroupcode = ""
        ' Scans from the second-to-last character down to position 1, so the last character is
        ' never checked. Each "=" found overwrites the result, so the first "=" in the text wins.
        ' For "A01 = Tools" the "=" is at 5, and Mid(text, 1, 3) gives "A01" without the space.
        ' "ALL" has no "=", so it returns "".
        mLen = ComboStgroupcode.Text.Length - 1

        While mLen > 0
            If Mid(ComboStgroupcode.Text, mLen, 1) = "=" Then
                GetStgroupcode = Mid(ComboStgroupcode.Text, 1, mLen - 2)
            End If
            mLen = mLen - 1
        End While
        Return GetStgroupcode
    End Function
#End Region

#Region "BtnAddItem_Click"
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.MoveLast()
        Dim mItem As Integer = GridView.GetFocusedRowCellValue("Item")
        ' The new row gets blank text fields and zero numeric fields.
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Remain"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Updatestock"), 0.0)
        ' Adding a second new row and then deleting the focused row removes that second row,
        ' leaving the one filled above.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub
#End Region

#Region "BtnRemoveItem_Click"
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' Deletes whichever row has focus.
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub
#End Region


#Region "Rp Click"
    ''' <summary>
    ''' Shows the lookup dialog modally at the saved screen position. A value in myFormParameterStrA
    ''' that is not blank after trimming is then passed to ShowStcode.
    ''' </summary>
    Private Sub RpStcode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcode.ButtonClick
        Dim seek As New Frm_seekstcode
        seek.Location = New Point(myScreenX, myScreenY)
        seek.ShowDialog(Me)
        seek.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowStcode(myFormParameterStrA)


        End If
    End Sub
#End Region

End Class
