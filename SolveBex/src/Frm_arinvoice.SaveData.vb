' Prepares the invoice form's grids, routes keyboard shortcuts and starts saving. SetTemp and
' SetTempSeek each open a fresh connection whose provider is chosen by myDatabasetype. Each one
' queries its table for a placeholder key and binds the result to a grid, which gives the grid the
' table's columns. Both share the form-level myConn and myAdapter fields, which are replaced on
' every call. The form caption holds the current mode: F12 changes it, and SaveData reads it to
' choose between adding and editing.
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports Stimulsoft.Report
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class Frm_arinvoice
    Inherits System.Windows.Forms.Form

#Region "Set Temp..."
    Private Sub SetTemp()

        ' mChkLoop stays False while the grid is being rebound, and the Finally block sets it back
        ' to True even when loading fails.
        mChkLoop = False

        ' If myDatabasetype matches no case, myConn keeps whatever object the previous call
        ' assigned.
        Select Case myDatabasetype

            Case DBType.Access
                myConn = New OleDb.OleDbConnection
            Case DBType.SQLServer
                myConn = New SqlClient.SqlConnection
            Case DBType.MySql
                myConn = New MySql.Data.MySqlClient.MySqlConnection

        End Select

        Dim mySQL As String = ""

        mySQL = "Select * From Arcard Where Arcode='XXXXBLANKXXXX' "

        Try

            With myConn

                ' An ADO.NET connection string cannot be changed while the connection is open, so
                ' any open connection is closed first.
                If .State = ConnectionState.Open Then .close()

                .ConnectionString = myStrConn

                .open()

            End With

            'Fill Data to Temp Data

            Select Case myDatabasetype

                Case DBType.Access
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case DBType.SQLServer
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case DBType.MySql
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)

            End Select

            Dim mySet1 As New DataSet
            ' The table is named "Arcard" here so that the next line can fetch it by that same
            ' name.
            myAdapter.Fill(mySet1, "Arcard")

            GridControl.DataSource = mySet1.Tables("Arcard")

            myConn.Close()

        Catch ex As Exception
            ' After the warning is shown, the Finally block still runs, so the connection is
            ' closed and mChkLoop is restored.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            mChkLoop = True
            ' Calling Close on a connection that is already closed does nothing, so this second
            ' close is harmless on the success path.
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same pattern as SetTemp, but for invoice headers and the seek grid, and it does
    ''' not change mChkLoop.
    ''' </summary>
    Private Sub SetTempSeek()

        Select Case myDatabasetype

            Case DBType.Access
                myConn = New OleDb.OleDbConnection
            Case DBType.SQLServer
                myConn = New SqlClient.SqlConnection
            Case DBType.MySql
                myConn = New MySql.Data.MySqlClient.MySqlConnection

        End Select

        Dim mySQL As String = ""

        Try

            With myConn

                If .State = ConnectionState.Open Then .close()

                .ConnectionString = myStrConn

                .open()

            End With

            'Fill Data to Temp Data
            mySQL = "Select * from Arinvoicehead Where Docno = 'XXXXBLANKXXXX' "

            Select Case myDatabasetype

                Case DBType.Access
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case DBType.SQLServer
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case DBType.MySql
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)

            End Select

            Dim mySet2 As New DataSet
            myAdapter.Fill(mySet2, "Arinvoicehead")

            GridControlSeekarinvoice.DataSource = mySet2.Tables("Arinvoicehead")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "Exit and F9"
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' KeyPreview is turned off while the grid has focus, so GridView_KeyDown handles the shortcut
    ''' keys without the form seeing them first.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus

        Me.KeyPreview = False

    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus

        Me.KeyPreview = True

    End Sub

    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown

        ' Each key is tested on its own, and one press matches at most one of these keys.
        If (e.KeyCode = Keys.F2) Then SaveData()
        If (e.KeyCode = Keys.F3) Then DeleteData()
        If (e.KeyCode = Keys.F4) Then ClearText()
        If (e.KeyCode = Keys.F5) Then PrintData("P")
        If (e.KeyCode = Keys.F6) Then PrintData("D")
        If (e.KeyCode = Keys.F9) Then Me.Close()
        If (e.KeyCode = Keys.F12) Then

            ' The caption returned by SwitchMode carries the mode that ChkMode later reads inside
            ' SaveData.
            Text = SwitchMode(Text)

        End If

        ' The = comparison binds tighter than And, so this means Ctrl held together with L.
        If (e.Control And e.KeyCode = Keys.L) Then

            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name

                Dim myForm As New Frm_language

                ' "ORG" places the dialog at the stored screen coordinates, "FHD" centers it, and
                ' any other value leaves the default position.
                If myFormSize = "ORG" Then
                    myForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If

                If myFormSize = "FHD" Then
                    myForm.StartPosition = FormStartPosition.CenterScreen
                End If

                myForm.ShowDialog()
                myForm.Dispose()
            End If

        End If

    End Sub
#End Region

#Region "Save Button and Btn_Save"
    ''' <summary>
    ''' The toolbar button and the F2 key both go through SaveData, so the permission check and the
    ''' mode check apply to each.
    ''' </summary>
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click

        SaveData()

    End Sub

    Private Sub SaveData()

        'Check Permission
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub

        ' Only "A" leads to AddData, and every other mode value goes to EditData. The guard above
        ' exits only when both permission flags are "N".
        Select Case ChkMode(Text)

            Case "A"
                AddData()
            Case Else
                EditData()

        End Select

    End Sub
#End Region

End Class
