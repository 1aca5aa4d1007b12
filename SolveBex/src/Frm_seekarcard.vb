' Searches customer receivable totals by name or code and hands the chosen customer back through
' shared globals. On load it applies language-file texts, resets the inputs and, when the shared
' auto-seek flag is "Y", runs the search at once. SeekData builds a grouped query on View_arcard,
' picks connection, adapter and parameter marker by the shared database type, and binds the result
' to the grid. A row double-click stores the code and option digit in myFormParameterStrA and
' myFormParameterStrB before closing, so the caller reads them after the form closes.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.IO
Public Class Frm_seekarcard
    ''' <summary>
    ''' Prefix for errors shown by SeekData; SetLanguage replaces it when the language file has a
    ''' MSG line whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekarcard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        ' Both globals are cleared here and only a row double-click sets them, so a caller finding
        ' them empty knows no customer was picked.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        ' ClearText has just emptied the text, so an automatic search uses "%%" and lists every
        ' customer for option 2.
        If mySeekauto = "Y" Then
            SeekData()
        End If

    End Sub
    Public Sub SetLanguage()
        Dim myFile As String
        Dim strx As String
        myFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        ' With no language file the design-time texts and the ComboShow items stay as they are.
        If Not System.IO.File.Exists(myFile) Then
        Else
            ' ClearText later selects index 1, so the combo must hold at least two items once the
            ' file has been read.
            ComboShow.Items.Clear()
            Using sr As StreamReader = File.OpenText(myFile)
                strx = sr.ReadLine
                Do While (Not strx Is Nothing)
                    ' Each line is comma-separated; the first field is a control-type code and the
                    ' whole array goes to the matching helper.
                    Dim s() As String = Split(strx, ",")
                    Dim control_type As String = Trim(s(0))
                    If (control_type = "LAB") Or (control_type = "BTN") Or (control_type = "CHB") Or control_type = "TOT" Or control_type = "GRB" Or control_type = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, s)
                    End If
                    If (control_type = "RBT") Then
                        ShowLangRadio(Me, TabControl, s)
                    End If
                    If (control_type = "CMB") Then
                        ShowLangCombo(Me, TabControl, s)
                    End If
                    If (control_type = "FRM") Then
                        ShowLangForm(Me, s)
                    End If
                    If (control_type = "TST") Or (control_type = "TSP") Then
                        ShowLangToolStrip(Me, s)
                    End If
                    If control_type = "GRD" Then
                        ShowLangGrid(Me, GridView, s)
                    End If
                    If control_type = "MSG" Then
                        If s(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(s(1), s)
                        End If
                    End If
                    strx = sr.ReadLine
                    ' Trim turns Nothing into an empty string, so both the end of the file and the
                    ' first blank line stop the loop; entries after a blank line are never read.
                    If Trim(strx).Length = 0 Then
                        Exit Do
                    End If
                Loop
                sr.Close()
            End Using
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        TxtSeek.Text = ""
        RadioButton1.Checked = True
        ' Only the first character of the selected item's text ("1", "2" or "3") steers the query,
        ' so the item texts must keep that leading digit.
        ComboShow.SelectedIndex = 1
        TxtSeek.Focus()
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    Private Sub SeekData()
        ' A new connection is made on every search: 0 is OLE DB, 1 SQL Server, 2 MySQL.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim myDataset As DataSet
        Dim mySql As String
        mySql = ""
        Dim mySeekParam As String
        ' OLE DB binds parameters by position with "?", while the other two providers bind by the
        ' name "@Seek".
        If myDatabasetype = 0 Then
            mySeekParam = "?"
        Else
            mySeekParam = "@Seek"
        End If
        ' If no radio button is checked or the combo text has no leading 1 to 3, mySql stays
        ' empty, the fill fails and the message box shows the error.
        If RadioButton1.Checked = True Then
            ' Option 1 totals every Status 'X' customer, including those whose total is zero;
            ' option 3 uses Status 'C' rows instead.
            If Mid(ComboShow.Text, 1, 1) = "1" Then
                mySql = "Select Arcode,Arname,Sum(Totalcredit) As Remainall From View_arcard Where Status = 'X' " & _
               " And Arname Like " & mySeekParam & " "
                mySql = mySql & "Group By Arcode,Arname Order By Arcode,Arname"
            End If
            If Mid(ComboShow.Text, 1, 1) = "2" Then
                mySql = "Select Arcode,Arname,Sum(Totalcredit) As Remainall From View_arcard Where Status = 'X' " & _
               " And Arname Like " & mySeekParam & " "
                ' This filter runs before grouping and drops zero rows only. The Having clause then
                ' drops a customer whose rows add up to 0, such as 500 and -500.
                mySql = mySql & "And Totalcredit <> 0 "
                mySql = mySql & "Group By Arcode,Arname Having Sum(Totalcredit) <> 0 Order By Arcode,Arname"
            End If
            If Mid(ComboShow.Text, 1, 1) = "3" Then
                mySql = "Select Arcode,Arname,Sum(Totalcredit) As Remainall From View_arcard Where Status = 'C' " & _
               " And Arname Like " & mySeekParam & " "
                mySql = mySql & "Group By Arcode,Arname Order By Arcode,Arname"
            End If
        End If
        ' The same three options, but the typed text is matched against Arcode instead of Arname.
        If RadioButton2.Checked = True Then
            If Mid(ComboShow.Text, 1, 1) = "1" Then
                mySql = "Select Arcode,Arname,Sum(Totalcredit) As Remainall From View_arcard Where Status = 'X' " & _
               " And Arcode Like " & mySeekParam & " "
                mySql = mySql & "Group By Arcode,Arname Order By Arcode,Arname"
            End If
            If Mid(ComboShow.Text, 1, 1) = "2" Then
                mySql = "Select Arcode,Arname,Sum(Totalcredit) As Remainall From View_arcard Where Status = 'X' " & _
               " And Arcode Like " & mySeekParam & " "
                mySql = mySql & "And Totalcredit <> 0 "
                mySql = mySql & "Group By Arcode,Arname Having Sum(Totalcredit) <> 0 Order By Arcode,Arname"
            End If
            If Mid(ComboShow.Text, 1, 1) = "3" Then
                mySql = "Select Arcode,Arname,Sum(Totalcredit) As Remainall From View_arcard Where Status = 'C' " & _
               " And Arcode Like " & mySeekParam & " "
                mySql = mySql & "Group By Arcode,Arname Order By Arcode,Arname"
            End If
        End If
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    Dim myOleCommand As New OleDbCommand(mySql, myConn)
                    ' The text is wrapped in % so it matches anywhere in the field; "ab" becomes
                    ' "%ab%", and empty text matches every row.
                    myOleCommand.Parameters.AddWithValue(mySeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = myOleCommand
                Case 1
                    myAdapter = New SqlDataAdapter
                    Dim mySqlCommand As New SqlCommand(mySql, myConn)
                    mySqlCommand.Parameters.AddWithValue(mySeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mySqlCommand
                Case 2
                    myAdapter = New MySqlDataAdapter
                    Dim myMySqlCommand As New MySqlCommand(mySql, myConn)
                    myMySqlCommand.Parameters.AddWithValue(mySeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = myMySqlCommand
            End Select
            myDataset = New DataSet
            ' The grid binds to the "Arcard" table, whose columns are Arcode, Arname and Remainall
            ' from the query.
            myAdapter.Fill(myDataset, "Arcard")
            GridControl.DataSource = myDataset.Tables("Arcard")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The connection is closed on the error path too, so it is closed whether or not the
            ' search succeeds.
            myConn.Close()
        End Try
    End Sub
    Private Sub Frm_seekarcard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward with Tab and Up moves back with Shift+Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        ' F4 clears the inputs, F7 searches and F9 closes the form without a pick.
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F7 Then
            SeekData()
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        ' Comparison binds tighter than And, so this reads Control pressed and key equal to L.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' The language dialog gets this form's name through myFormParameterStrA, which is
                ' reset once the dialog closes.
                myFormParameterStrA = Me.Name
                Dim F As New Frm_language
                If myFormSize = "ORG" Then
                    F.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    F.StartPosition = FormStartPosition.CenterScreen
                End If
                F.ShowDialog()
                F.Dispose()
                myFormParameterStrA = ""
            End If
        End If
    End Sub
    Private Sub Frm_seekarcard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter was already turned into Tab in KeyDown; marking its character handled stops any
        ' further processing of it.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' The form closes even when the grid is empty, leaving both globals as cleared on load.
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Arcode")
            ' The option digit goes back with the code so the caller knows which status filter
            ' produced the row.
            myFormParameterStrB = Mid(ComboShow.Text, 1, 1)
        End If
        Me.Close()
    End Sub
End Class
