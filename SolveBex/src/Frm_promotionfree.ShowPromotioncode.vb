' Loads a promotion whose type starts with "F" into this form and lets the user edit its item
' grid. ShowPromotioncode reads the Promotionhead row into the form's controls, then fills two
' grids from Profreehead and Profreedetail. The grid handlers add and delete item rows and map
' function keys to form actions. The lookup button opens a seek dialog, which hands back the
' chosen code through the shared myFormParameterStrA, and ShowStgroupcode writes that group's code
' and description into the focused row. All database work goes through the shared myConn, myCmd,
' mySqldr and myAdapter objects, with the provider picked by myDatabasetype: 0 for OLE DB, 1 for
' SQL Server and 2 for MySQL.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Partial Public Class Frm_promotionfree
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from one promotion code and does nothing for an empty code. If no matching
    ''' row exists, the controls and grids keep whatever they already showed.
    ''' </summary>
    Private Sub ShowPromotioncode(ByVal SeekCode As String)
        Dim mDataSet As DataSet
        Dim SQL As String

        Dim mOleDbDataReader As OleDbDataReader
        Dim mSqlDataReader As SqlDataReader
        Dim mMySqlDataReader As MySqlDataReader
        Dim ex As Exception
        If SeekCode.Length = 0 Then Exit Sub
        'Create Instance of Connection and Command Object
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        ' OLE DB binds parameters by position with a bare "?", while the other two providers bind
        ' by name. With myDatabasetype 0 the query becomes "...Promotioncode=? And Protype Like
        ' 'F%'".
        Dim mParamName As String = "@SeekCode"
        If myDatabasetype = 0 Then mParamName = "?"

        'Open connection.
        SQL = ""



        Try
            With myConn
                ' ConnectionString cannot be changed on an open connection, so any open connection
                ' is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            SQL = "Select * From Promotionhead Where Promotioncode=" & mParamName & " And Protype Like 'F%' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQL
                .Connection = myConn
                .Parameters.AddWithValue(mParamName, SeekCode)
                mySqldr = .ExecuteReader
            End With


            ' Only the first matching row is used. HasRows reports whether the result had any rows
            ' at all, whether or not Read found one.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")

                ' Each value is assigned straight from the reader. A NULL column cannot convert to
                ' the control's type, so it throws and ends up in the Catch with the form only
                ' partly filled.
                Me.TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                Me.TxtPromotiondes.Text = mySqldr.Item("Promotiondes")
                Me.ComboPromotionexp.Text = mySqldr.Item("Promotionexp")
                Me.ComboProformember.Text = mySqldr.Item("Proformember")
                Me.TxtProbeginday.DateTime = mySqldr.Item("Probeginday")
                Me.TxtProendday.DateTime = mySqldr.Item("Proendday")

                Me.TxtProcondition1.Text = mySqldr.Item("Procondition1")
                Me.TxtProcondition2.Text = mySqldr.Item("Procondition2")
                Me.TxtProcondition3.Text = mySqldr.Item("Procondition3")

                ' Maps the stored code to a combo position: F1 to 0, F2 to 1, F3 to 2 and F4 to 3.
                ' Any other "F" code leaves the current selection unchanged.
                If mySqldr.Item("Protype") = "F1" Then
                    Me.ComboProtype.SelectedIndex = 0
                ElseIf mySqldr.Item("Protype") = "F2" Then
                    Me.ComboProtype.SelectedIndex = 1
                ElseIf mySqldr.Item("Protype") = "F3" Then
                    Me.ComboProtype.SelectedIndex = 2
                ElseIf mySqldr.Item("Protype") = "F4" Then
                    Me.ComboProtype.SelectedIndex = 3
                End If
                Me.TxtComments.Text = mySqldr.Item("Comments")

                ' The reader must be closed before the adapters run commands on the same
                ' connection, because these providers allow only one open reader per connection.
                ' The later Close also covers the case where no row was found.
                mySqldr.Close()

                '=========================== Show profreehead =======================================
                SQL = "Select * From Profreehead Where Promotioncode= " & mParamName & " Order By Procode"
                ' A new command is built for each query, so the parameter has to be added again
                ' below. Fill runs on the connection that is already open.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(SQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(SQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(SQL, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue(mParamName, SeekCode)
                mDataSet = New DataSet

                myAdapter.Fill(mDataSet, "Profreehead")
                ' The grid binds to the head rows of this promotion, sorted by Procode.
                Me.GridControl.DataSource = mDataSet.Tables("Profreehead")

                '=========================== Show Profreedetail =======================================
                SQL = "Select * From Profreedetail Where Promotioncode= " & mParamName & " Order By Stcode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(SQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(SQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(SQL, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue(mParamName, SeekCode)
                ' A fresh DataSet gives the detail grid its own table, so the head grid's binding
                ' stays untouched. Clear has nothing to remove here.
                mDataSet = New DataSet

                mDataSet.Clear()
                myAdapter.Fill(mDataSet, "Profreedetail")
                Me.GridControlStcode.DataSource = mDataSet.Tables("Profreedetail")

            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex
            ' Any failure in loading is shown with the mErrorMsg prefix, and the connection is
            ' closed before leaving.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' mChkLoop is held False while the default cell values are written and is set back to True
    ''' afterwards.
    ''' </summary>
    Private Sub BtnAditem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAditem.Click
        mChkLoop = False

        With Me.GridView

            .AddNewRow()
            .SetFocusedRowCellValue(.Columns("Procode"), "")
            .SetFocusedRowCellValue(.Columns("Prodes"), "")
            ' New rows default to Procalc "1", Provalue 0 and Profreeby "1", with an empty code
            ' and description.
            .SetFocusedRowCellValue(.Columns("Procalc"), "1")
            .SetFocusedRowCellValue(.Columns("Provalue"), 0.0)
            .SetFocusedRowCellValue(.Columns("Profreeby"), "1")

            ' Starting a second new row posts the row being edited into the grid's data. The extra
            ' blank row is then deleted, leaving just the first row committed.
            .AddNewRow()
            .DeleteRow(.FocusedRowHandle)

        End With
        mChkLoop = True

    End Sub

    Private Sub BtnDeleteitem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeleteitem.Click
        ' Deleting is skipped when the grid has no rows.
        If Me.GridView.RowCount > 0 Then
            With Me.GridView
                .DeleteRow(.FocusedRowHandle)
            End With
        End If
    End Sub
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' KeyPreview is switched off while the grid has focus, so the form's own key handling does
        ' not take the keys first. GridView_KeyDown handles them instead.
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        ' Form-level key handling resumes once the grid loses focus.
        Me.KeyPreview = True
    End Sub
    Private Sub GridView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then                     'save
            SaveData()
        End If
        If e.KeyCode = Keys.F3 Then                     'Delete
            DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then                     'Cleartext
            ClearText()
        End If

        If e.KeyCode = Keys.F5 Then                     'Print 
            PrintData("P")
        End If

        If e.KeyCode = Keys.F6 Then                     'Print Design
            PrintData("D")
        End If

        If e.KeyCode = Keys.F9 Then                     'Exit  
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then                    'Switch Mode Change 
            Me.Text = SwitchMode(Me.Text)
        End If
        ' Ctrl+L opens the language dialog unless myVersion is "SS". The dialog is told which form
        ' called it through myFormParameterStrA.
        If e.Control = True And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim FM_L As New Frm_language
                FM_L.Location = New Point(myScreenX, myScreenY)
                FM_L.ShowDialog()
                FM_L.Dispose()
            End If
        End If
    End Sub
    Private Sub RpCode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpProcode.ButtonClick
        ' Combo positions 1 and 5 open the group-code lookup, and positions 2 and 6 open the
        ' stock-code lookup. Any other type does nothing.
        If Me.ComboProtype.SelectedIndex = 1 Or Me.ComboProtype.SelectedIndex = 5 Then
            Dim FM As New Frm_seekstgroupcode
            FM.Location = New Point(myScreenX, myScreenY)
            FM.ShowDialog(Me)
            FM.Dispose()
            ' The seek dialog returns its choice in myFormParameterStrA, and a blank or
            ' whitespace-only value means nothing was chosen.
            If Trim(myFormParameterStrA).Length > 0 Then
                Call ShowStgroupcode(myFormParameterStrA)
            End If
        ElseIf Me.ComboProtype.SelectedIndex = 2 Or Me.ComboProtype.SelectedIndex = 6 Then
            Dim FM As New Frm_seekstcode
            FM.Location = New Point(myScreenX, myScreenY)
            FM.ShowDialog(Me)
            FM.Dispose()
            If Trim(myFormParameterStrA).Length > 0 Then
                Call ShowStcode(myFormParameterStrA)
            End If
        End If
        ' Grid key handling stays in effect after the dialog closes.
        Me.KeyPreview = False

    End Sub

    ''' <summary>
    ''' Looks up one group code and copies its code and description into the focused grid row's
    ''' Procode and Prodes cells.
    ''' </summary>
    Private Sub ShowStgroupcode(ByVal SeekCode As String)
        Dim SQL As String = ""
        ' mChkLoop is set back to True on success and after an error.
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mOleDbDataReader As OleDbDataReader
        Dim mSqlDataReader As SqlDataReader
        Dim mMySqlDataReader As MySqlDataReader
        Dim ex As Exception
        Dim i, r As Integer
        Dim mParamName As String = "@SeekCode"
        If myDatabasetype = 0 Then mParamName = "?"

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            SQL = "Select * From Stgroupcode where Stgroupcode =" & mParamName & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQL
                .Connection = myConn
                .Parameters.AddWithValue(mParamName, SeekCode)
                mySqldr = .ExecuteReader
            End With


            mySqldr.Read()
            ' If the code does not match, the focused row is left as it was.
            If mySqldr.HasRows = True Then
                With Me.GridView
                    .SetFocusedRowCellValue(.Columns("Procode"), mySqldr.Item("Stgroupcode"))
                    .SetFocusedRowCellValue(.Columns("Prodes"), mySqldr.Item("Stgroupdes"))
                End With

            End If

            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex
            mChkLoop = True
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try

    End Sub

End Class
