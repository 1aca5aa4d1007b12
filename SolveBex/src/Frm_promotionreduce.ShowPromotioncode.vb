' Form code for reduction-type promotions: it loads one promotion header and its item lines from
' an Access, SQL Server or MySQL database and lets the user edit those lines in a grid.
' ShowPromotioncode fills the header controls and binds the Proreduce rows to GridControl, while
' the grid buttons and the lookup button add, delete or fill the focused row. The shared fields
' myConn, myCmd, mySqldr and myAdapter are rebuilt for whichever provider myDatabasetype selects
' (0, 1 or 2). mChkLoop is held False while code sets control values and set back to True
' afterwards.
Imports MySql.Data.MySqlClient

Imports System.Data
Imports System.Math
Imports System.Globalization.NumberFormatInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevComponents.DotNetBar
Imports System.Management

Partial Public Class Frm_promotionreduce
    Inherits System.Windows.Forms.Form

    Private Function SeekParamName() As String
        If myDatabasetype = 0 Then Return "?"
        Return "@SeekCode"
    End Function

    Private Sub AddSeekParameter(ByVal cmd As Object, ByVal SeekCode As String)
        Dim prm As Object = cmd.CreateParameter()
        prm.ParameterName = "@SeekCode"
        prm.Value = SeekCode
        cmd.Parameters.Add(prm)
    End Sub

    Private Sub ShowPromotioncode(ByVal SeekCode As String)
        ' An empty code returns at once, leaving the form and the grid as they were.
        If SeekCode.Length = 0 Then Exit Sub
        Select Case myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 ' Sql
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 ' Mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim myQuery As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Like 'R%' limits the match to promotion types starting with R, so a code that
            ' belongs to another promotion type is not found here.
            myQuery = "Select * From Promotionhead Where Promotioncode=" & SeekParamName() & " And Protype Like 'R%' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                AddSeekParameter(myCmd, SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row; when the code matches no row, HasRows is False and the
            ' controls and grid keep their current contents.
            mySqldr.Read()
            If mySqldr.HasRows = True Then

                Me.Text = SetMode(mFormtext, "Edit")
                TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                TxtPromotiondes.Text = mySqldr.Item("Promotiondes")
                ComboPromotionexp.Text = mySqldr.Item("Promotionexp")

                ' Any value other than "Y" counts as the second choice, so an empty value selects
                ' index 1.
                If mySqldr.Item("Proformember") = "Y" Then
                    ComboProformember.SelectedIndex = 0
                Else
                    ComboProformember.SelectedIndex = 1
                End If

                TxtProbeginday.DateTime = mySqldr.Item("Probeginday")
                TxtProendday.DateTime = mySqldr.Item("Proendday")

                TxtProcondition1.Text = mySqldr.Item("Procondition1")
                TxtProcondition2.Text = mySqldr.Item("Procondition2")
                TxtProcondition3.Text = mySqldr.Item("Procondition3")

                ' mChkLoop is cleared only while ComboProtype is set from the stored value. For
                ' example, "R3" selects index 2; an R-type outside R1 to R4 leaves the selection
                ' unchanged.
                mChkLoop = False

                If mySqldr.Item("Protype") = "R1" Then
                    ComboProtype.SelectedIndex = 0
                ElseIf mySqldr.Item("Protype") = "R2" Then
                    ComboProtype.SelectedIndex = 1
                ElseIf mySqldr.Item("Protype") = "R3" Then
                    ComboProtype.SelectedIndex = 2
                ElseIf mySqldr.Item("Protype") = "R4" Then
                    ComboProtype.SelectedIndex = 3
                End If

                mChkLoop = True

                TxtComments.Text = mySqldr.Item("Comments")

                ' The reader is closed here because the adapter below runs its query on the same
                ' connection, and an open reader keeps that connection busy.
                mySqldr.Close()
                myQuery = "Select * From Proreduce Where Promotioncode= " & SeekParamName() & " Order By Procode"

                Select Case myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myQuery, myConn)
                    Case 1 ' Sql
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myQuery, myConn)
                    Case 2 ' Mysql
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The adapter's command gets its own copy of the parameter, because it is a
                ' separate command from myCmd.
                AddSeekParameter(myAdapter.SelectCommand, SeekCode)

                Dim ds As DataSet
                ds = New DataSet
                ' Fill runs on myConn, which is already open, and rebinding GridControl to the new
                ' table discards any unsaved edits in the old grid rows.
                myAdapter.Fill(ds, "Proreduce")
                GridControl.DataSource = ds.Tables("Proreduce")

            End If

            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            ' Any failure, including a null column value that cannot convert into a control, shows
            ' the message and closes the connection; controls set before the error keep their new
            ' values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnAditem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAditem.Click
        mChkLoop = False

        ' The new row gets default values: empty code and description, "1" for both calculation
        ' and reduce-by, and 0 for the two amounts.
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Procode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Prodes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Procalc"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Provalue"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Proreduceby"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Proreduce"), 0.0)

        ' The second AddNewRow ends editing of the row just filled, and deleting the focused row
        ' then removes the blank row this call opened.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)

        mChkLoop = True
    End Sub

    Private Sub BtnDeleteitem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeleteitem.Click
        ' RowCount is checked first, so an empty grid does nothing.
        If GridView.RowCount > 0 Then
            GridView.DeleteRow(GridView.FocusedRowHandle)
        End If
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' With KeyPreview off, keys pressed in the grid reach GridView_KeyDown instead of the
        ' form, and leaving the grid turns preview back on.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Maps the function keys to form actions while the grid has focus: F2 save, F3 delete, F4
    ''' clear, F5 and F6 print with "P" and "D", F9 close, F12 switch mode.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        Dim f As Frm_language

        If e.KeyCode = Keys.F2 Then
            SaveData()
        End If

        If e.KeyCode = Keys.F3 Then
            DeleteData()
        End If

        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If

        If e.KeyCode = Keys.F5 Then
            PrintData("P")
        End If

        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If

        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If

        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If

        ' Ctrl+L passes this form's name through myFormParameterStrA to the language form, except
        ' when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                f = New Frm_language
                f.Location = New Point(myScreenX, myScreenY)
                f.ShowDialog()
                f.Dispose()
            End If
        End If
    End Sub

    Private Sub RpCode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpProcode.ButtonClick
        ' The lookup depends on the promotion type: index 1 or 5 opens the group search and index
        ' 2 or 6 opens the item search. Any other index opens nothing, and a blank result from the
        ' search form leaves the row unchanged.
        If ComboProtype.SelectedIndex = 1 Or ComboProtype.SelectedIndex = 5 Then
            Dim f As Frm_seekstgroupcode
            f = New Frm_seekstgroupcode
            f.Location = New Point(myScreenX, myScreenY)
            f.ShowDialog(Me)
            f.Dispose()
            If Trim(myFormParameterStrA).Length > 0 Then
                ShowStgroupcode(myFormParameterStrA)
            End If

        ElseIf ComboProtype.SelectedIndex = 2 Or ComboProtype.SelectedIndex = 6 Then
            Dim f As Frm_seekstcode
            f = New Frm_seekstcode
            f.Location = New Point(myScreenX, myScreenY)
            f.ShowDialog(Me)
            f.Dispose()
            If Trim(myFormParameterStrA).Length > 0 Then
                ShowStcode(myFormParameterStrA)
            End If
        End If

        ' KeyPreview stays off after the lookup so keys keep going to the grid.
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Looks up the chosen group code and copies its code and description into the focused grid
    ''' row's Procode and Prodes cells. mChkLoop stays False while those cells are written.
    ''' </summary>
    Private Sub ShowStgroupcode(ByVal SeekCode As String)
        Dim myQuery As String = ""

        mChkLoop = False

        Select Case myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 ' Sql
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 ' Mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
            Case 1 ' Sql
                myConn = New SqlClient.SqlConnection
            Case 2 ' Mysql
                myConn = New MySqlConnection
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myQuery = "Select * From Stgroupcode where Stgroupcode =" & SeekParamName() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                AddSeekParameter(myCmd, SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' When the code is not found, the focused row is left untouched.
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Procode"), mySqldr.Item("Stgroupcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Prodes"), mySqldr.Item("Stgroupdes"))
            End If
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True

        Catch ex As Exception
            ' mChkLoop is set back to True on failure as well, so an error does not leave it
            ' False.
            mChkLoop = True
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

End Class
