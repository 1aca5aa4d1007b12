' Fills two filter drop-downs on this report form from the Stgroupcode and Locationcode tables,
' reads the chosen codes back, and wires keyboard and toolbar shortcuts to clearing, printing and
' closing. Each loader builds a connection and command for the provider picked by myDatabasetype
' and opens it with myStrConn. It then streams rows through the shared reader mySqldr into its
' combo as "code = description" after a leading "ALL", and closes. The two Get functions undo that
' format by cutting the text before the leftmost "=", so the list format and the parsing must
' change together. The connection, command and reader are shared fields declared outside these
' methods and reused by both loaders.
Partial Public Class Frm_repsaledetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the stock group choices. On any failure the message is shown with mErrorMsg as prefix
    ''' and the connection is closed; items already added stay in the combo.
    ''' </summary>
    Private Sub SetStgroupcode() 'สำหรับจัดเก็บ Stgroupcode
        Dim aSqlString As String = ""

       
        ' 0 selects OleDb, 1 the SQL Server client and 2 MySQL; the command and connection must
        ' come from the same provider, since the command is bound to the connection below.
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


        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection


            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection


        End Select

        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            With myConn
                ' Closing first lets the connection string be reassigned, because it cannot be
                ' changed while the connection is open.
                If .State = ConnectionState.Open Then .Close()

                .ConnectionString = myStrConn
                .Open()
            End With

            aSqlString = "Select * From Stgroupcode Order by Stgroupcode "

            With myCmd
                .CommandType = CommandType.Text

                .CommandText = aSqlString

                .Connection = myConn

                mySqldr = .ExecuteReader
            End With

            ComboStgroupcode.Items.Clear()
            ' "ALL" sits at index 0 and contains no "=", so GetStgroupcode returns an empty string
            ' for it.
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read
                ' GetStgroupcode relies on the single space before "=" when it trims the code out
                ' of this text.
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop

            mySqldr.Close()
            myConn.Close()

            ' Always true here because "ALL" was just added, so the first entry is preselected.
            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If


        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default

        End Try

    End Sub


    ''' <summary>
    ''' Loops from the next-to-last character down to the first and overwrites the result at each
    ''' "=", so the leftmost "=" wins. The cut stops two characters before it to drop the separating
    ''' space. For example, in "A01 = Drinks" the "=" is at position 5, so Mid(text, 1, 3) gives
    ''' "A01". "ALL" or any text without "=" gives "", and an "=" in the last character is never
    ''' examined.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim aStr As String = ""

        Dim x As Integer = 0

        aStr = ""
        For x = Me.ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(Me.ComboStgroupcode.Text, x, 1) = "=" Then
                aStr = Mid(Me.ComboStgroupcode.Text, 1, x - 2)
            End If
        Next

        Return aStr

    End Function

    Private Sub BtnRefreshLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocation.Click

        SetLocationcode()

    End Sub

    ''' <summary>
    ''' Same loading pattern as SetStgroupcode, run against the Locationcode table; the refresh
    ''' button also calls it.
    ''' </summary>
    Private Sub SetLocationcode()
        Dim aSqlString As String = ""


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


        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection


            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection


        End Select

        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()

                .ConnectionString = myStrConn
                .Open()
            End With

            aSqlString = "Select * From Locationcode Order by Locationcode "

            With myCmd
                .CommandType = CommandType.Text

                .CommandText = aSqlString

                .Connection = myConn

                mySqldr = .ExecuteReader
            End With

            ComboLocationmain.Items.Clear()
            ComboLocationmain.Items.Add("ALL")
            Do While mySqldr.Read
                ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop

            mySqldr.Close()
            myConn.Close()

            If ComboLocationmain.Items.Count > 0 Then
                ' Branch users see only their own location, built from myLocationcode and
                ' myBranchName in the same "code = name" form, so GetLocationcode still extracts
                ' the code while the "ALL" choice is removed.
                If myWorkBranch = "Y" Then
                    ComboLocationmain.Items.Clear()
                    ComboLocationmain.Items.Add(myLocationcode & " = " & myBranchName)
                End If

                ' Selects "ALL" normally, or the single branch entry when myWorkBranch is "Y".
                ComboLocationmain.SelectedIndex = 0

            End If


        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Same parsing as GetStgroupcode, applied to the location combo; "L2 = Store" has "=" at
    ''' position 4, giving Mid(text, 1, 2) = "L2", and "ALL" yields "".
    ''' </summary>
    Public Function GetLocationcode() As String
        Dim aStr As String = ""

        Dim x As Integer = 0

        aStr = ""
        For x = Me.ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(Me.ComboLocationmain.Text, x, 1) = "=" Then
                aStr = Mid(Me.ComboLocationmain.Text, 1, x - 2)
            End If
        Next
        Return aStr
    End Function

    ''' <summary>
    ''' The branches are tested in order, so the first matching key wins; F5 and F6 call the same
    ''' PrintData modes as the toolbar's Print and Design buttons.
    ''' </summary>
    Private Sub Frm_repsaledetail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim dFrmLanguage As Frm_language

        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()

        ElseIf e.Control And e.KeyCode = Keys.L Then ' Language
            ' Ctrl+L opens the language dialog unless myVersion is "SS". The form's name is placed
            ' in the shared myFormParameterStrA before the modal dialog is shown, and the dialog
            ' is disposed once it closes.
            If myVersion <> "SS" Then

                myFormParameterStrA = Me.Name
                dFrmLanguage = New Frm_language
                dFrmLanguage.Location = New Point(myScreenX, myScreenY)
                dFrmLanguage.ShowDialog()
                dFrmLanguage.Dispose()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Marks the Enter character handled so it is not processed further after KeyDown has already
    ''' turned Enter into a Tab.
    ''' </summary>
    Private Sub Frm_repsaledetail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Toolbar equivalent of F5; "P" and "D" are the same modes PrintData receives from the
    ''' keyboard.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
End Class
