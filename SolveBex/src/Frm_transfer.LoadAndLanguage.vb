' Prepares the transfer form when it opens: it applies translated captions, tooltips, grid headers
' and message strings from language files, reads the current user's permissions from the database,
' and lays the form out for one of two size modes. Load runs these steps in a fixed order, because
' later steps use values set by earlier ones. The message strings and permission flags are
' class-level fields shared with the rest of the class. Keyboard handlers turn Enter and the arrow
' keys into focus moves, and map function keys to save, delete, clear, print, close and mode
' switching.
Imports System.IO
Imports Microsoft.Office.Interop
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    Private Sub Frm_transfer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters here. SetLanguage fills mErrorMsg, which CleckPermission shows if it
        ' fails, and mFormtext is captured only after SetLanguage may have changed the caption
        ' through an FRM line.
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub

    Private Sub Formsizemode()
        ' Only the values "ORG" and "FHD" are handled; any other value leaves the designer layout
        ' unchanged.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New Size(978, 385)
            'grid resize
            BtnAddItem.Location = New Point(10, 482)
            BtnRemoveItem.Location = New Point(43, 482)
        End If

        ' FHD mode enlarges the form and shows the extra search tab. It resets the search text and
        ' sets both date boxes to today, then loads the FHD language file and runs SetTempSeek.
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New Size(978, 660)
            TxtSeektransfer.Text = ""
            BtnAddItem.Location = New Point(10, 757)
            BtnRemoveItem.Location = New Point(43, 757)
            TxtBeginday.DateTime = Date.Now
            TxtEndday.DateTime = Date.Now
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub

    Private Sub SetLanguage()
        ' The path is built from the form's Name, so a form named Frm_transfer reads
        ' StartupPath\Language\Frm_transfer.ns; a missing file leaves the designer texts in place.
        Dim fileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        'Kiem tra tep neu chua co se thoat
        If Not System.IO.File.Exists(fileName) Then
            Exit Sub
        End If

        Using reader As StreamReader = System.IO.File.OpenText(fileName)
            Dim BufferLine As String = reader.ReadLine
            Dim TextLine() As String
            Dim mHead As String
            Do Until BufferLine Is Nothing
                ' Each line is comma separated and its first field is a tag that chooses the
                ' handler. The whole split array is passed on, so the handler reads the remaining
                ' fields itself.
                TextLine = Split(BufferLine, ",")
                mHead = Trim(TextLine(0))
                If mHead = "LAB" Or mHead = "BTN" Or mHead = "CHB" Or mHead = "TOT" Or mHead = "GRB" Or mHead = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, TextLine)
                End If
                If mHead = "RBT" Then
                    ShowLangRadio(Me, TabControl, TextLine)
                End If
                If mHead = "CMB" Then
                    ShowLangCombo(Me, TabControl, TextLine)
                End If
                If mHead = "FRM" Then
                    ShowLangForm(Me, TextLine)
                End If
                If mHead = "TST" Or mHead = "TSP" Then
                    ShowLangToolStrip(Me, TextLine)
                End If
                If mHead = "GRD" Then
                    ShowLangGrid(Me, GridView, TextLine)
                End If
                If mHead = "MSG" Then
                    ' For MSG lines the second field is compared untrimmed and case-sensitively
                    ' with each key, so " ADD" matches nothing. Unknown keys are ignored, and a
                    ' repeated key overwrites the earlier value.
                    If TextLine(1) = "ADD" Then mAddMsg = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "EDT" Then mEditMsg = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "DEL" Then mDeleteMsg = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "WAN5" Then mWarningMsg5 = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "WAN7" Then mWarningMsg7 = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "WAN8" Then mWarningMsg8 = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "WAN9" Then mWarningMsg9 = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "DUP" Then mDupMsg = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "DUPST" Then mDupMsg2 = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(TextLine(1), TextLine)
                    If TextLine(1) = "ERR" Then mErrorMsg = ShowLangMSG(TextLine(1), TextLine)
                End If
                BufferLine = reader.ReadLine
                ' Reading stops at the first blank or whitespace-only line, and any lines after it
                ' are ignored. At end of file ReadLine returns Nothing, and the VB Trim function
                ' turns that into an empty string, so this check also ends the loop.
                If Trim(BufferLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            reader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Reads the FHD language file in the same format as SetLanguage. It applies texts to
    ''' TabControlFHD and to GridViewSeektransfer instead of the main grid, and it does not process
    ''' MSG lines.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim i As Integer = 0
        Dim mSDT As String = ""
        '-----------------------
        Dim fileName As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        'Kiem tra tep neu chua co se thoat
        If Not System.IO.File.Exists(fileName) Then
            Exit Sub
        End If

        Using reader As StreamReader = System.IO.File.OpenText(fileName)
            Dim BufferLine As String = reader.ReadLine
            Dim TextLine() As String
            Dim mHead As String
            Do Until BufferLine Is Nothing
                TextLine = Split(BufferLine, ",")
                mHead = Trim(TextLine(0))
                If mHead = "LAB" Or mHead = "BTN" Or mHead = "CHB" Or mHead = "TOT" Or mHead = "GRB" Or mHead = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, TextLine)
                End If
                If mHead = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, TextLine)
                End If
                If mHead = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, TextLine)
                End If
                If mHead = "FRM" Then
                    ShowLangForm(Me, TextLine)
                End If
                If mHead = "TST" Or mHead = "TSP" Then
                    ShowLangToolStrip(Me, TextLine)
                End If
                If mHead = "GRD" Then
                    ShowLangGrid(Me, GridViewSeektransfer, TextLine)
                End If
                BufferLine = reader.ReadLine
                If Trim(BufferLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            reader.Close()
        End Using
    End Sub



    Private Sub CleckPermission()
        ' Picks the provider-specific connection and command types, so the query code below works
        ' unchanged for Access, SQL Server or MySQL.
        Select Case myDatabasetype
            Case DatabaseType.Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case DatabaseType.SQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DatabaseType.MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mysql As String = ""
        Dim mForm As String = Me.Name
        Try
            'TEST CONNECT SQL SERVER
            With myConn
                ' An open connection is closed first because its ConnectionString cannot be
                ' changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mysql = "Select * From Permission Where Usercode=@Usercode "
            mysql = mysql & "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                ' Parameters are created through the command itself so they match whichever
                ' provider was chosen. They are added in the same order they appear in the query,
                ' which matters for OleDb, where binding is by position.
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Usercode"
                mParam.Value = myUserCode
                .Parameters.Add(mParam)
                mParam = .CreateParameter()
                mParam.ParameterName = "@Formname"
                mParam.Value = mForm
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. If no row matches, the permission fields keep
            ' their earlier values and every toolbar button stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Values are upper-cased first, so "n" also counts as N; any other value leaves
                ' the action allowed. Save is disabled only when both adding and editing are
                ' denied, e.g. Canadd "N" with Canedit "Y" keeps Save enabled.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' BeginInvoke queues Close on the message loop, so the form closes after the Load
                ' handler returns rather than from inside it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            ' The exception text is prefixed with the translated error message, and the connection
            ' is closed on this path too.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub Frm_transfer_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down send Tab and Up sends Shift+Tab ("+" means Shift in SendKeys), so the
        ' keyboard moves focus through the controls in tab order.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Call SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            Call DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            ' F5 and F6 share PrintData and differ only in the mode letter passed, "P" or "D".
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Call Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim fLanguage As New Frm_language
                If myFormSize = "ORG" Then
                    fLanguage.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    fLanguage.StartPosition = FormStartPosition.CenterScreen
                End If
                fLanguage.ShowDialog()
                fLanguage.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_transfer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, so it is not passed on to the focused control
        ' after KeyDown has already turned Enter into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' The toolbar Clear button runs the same ClearText routine as F4.
    ''' </summary>
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
End Class
