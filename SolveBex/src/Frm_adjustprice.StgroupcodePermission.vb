' Loads stock group codes into a combo box, reads the chosen code back out of its text, and
' applies per-user permissions to this price-adjustment form. The shared connection, command and
' reader fields are created per call from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) and are
' opened and closed inside each method. Keyboard handlers turn Enter and the arrow keys into tab
' navigation, and F4 and F9 into clear and close. BtnCalc asks for confirmation, then runs
' ShowStcode before CalcPrice.
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.Office.Interop

Imports Microsoft.Office.Interop.Excel


Partial Public Class Frm_adjustprice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ComboStgroupcode with "ALL" and then one "code = description" entry per Stgroupcode
    ''' row, sorted by code, and selects the first item.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim SqlCmd As String = ""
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

        ' Only the connection is replaced here; myCmd keeps the command from the block above, and
        ' it must be of the same provider as this connection.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            SqlCmd = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlCmd
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboStgroupcode.Items.Clear()
            ' "ALL" sits at index 0, so the selection set below always lands on it. GetStgroupcode
            ' turns it into an empty string because it contains no "=".
            ComboStgroupcode.Items.Add("ALL")
            While mySqldr.Read
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            End While
            mySqldr.Close()
            myConn.Close()
            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Scans the text from its second-to-last character back to the first. Each "=" found
    ''' overwrites xTemp, so the leftmost "=" wins, and I - 2 drops the space before it. For
    ''' example, "A01 = Food" has "=" at position 5, which gives Mid(text, 1, 3) = "A01".
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim xTemp As String
        Dim I As Integer = 0
        xTemp = ""
        For I = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, I, 1) = "=" Then
                xTemp = Mid(ComboStgroupcode.Text, 1, I - 2)
            End If
        Next
        Return xTemp
    End Function

    ''' <summary>
    ''' Looks up the Permission row for the current user and this form's Name. If no row exists,
    ''' nothing is restricted.
    ''' </summary>
    Private Sub CleckPermission()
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

        Dim SqlCmd, Force As String
        SqlCmd = ""
        Force = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '-------------------Check Permission-------------
            SqlCmd = "Select * From Permission Where Usercode=" & If(myDatabasetype = 0, "?", "@Usercode") & " "
            SqlCmd = SqlCmd & "And Formname=" & If(myDatabasetype = 0, "?", "@Formname")
            '-------------------Check Permission-------------

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlCmd
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", Force)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used; HasRows stays true after the Read.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The flags are upper-cased, so a stored "n" also counts as "N".
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                If mCanadd = "N" Then
                    ToolStripSave.Enabled = False
                    BtnCalc.Visible = False
                End If

                If mCanopen = "N" Then
                    myConn.Close()
                    ' BeginInvoke delays Close until the current event finishes, instead of
                    ' closing the form in the middle of the call.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub


    Private Sub Frm_adjustprice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim myfrm As Frm_language

        ' Enter and Down move focus forward with Tab, and Up moves it back with Shift+Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                myfrm = New Frm_language
                If myFormSize = "ORG" Then
                    myfrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myfrm.StartPosition = FormStartPosition.CenterScreen
                End If
                myfrm.ShowDialog()
                myfrm.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_adjustprice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled so that, after KeyDown has turned it into Tab, it is not also
        ' passed on as a character.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub BtnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalc.Click
        If MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        ' ShowStcode runs before CalcPrice, and only after the user answers Yes.
        ShowStcode()
        CalcPrice()
    End Sub

End Class
