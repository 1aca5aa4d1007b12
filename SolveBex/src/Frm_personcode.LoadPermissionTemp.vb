' Prepares the person entry form as it loads. It applies translated captions from a per-form
' language file, reads the current user's permission row for this form, and lays the controls out
' for one of two screen modes. It then resets the entry fields and fills the phone grid with blank
' rows. myDatabasetype picks the OleDb, SQL Server or MySQL provider in every database method, and
' each one replaces the shared myConn, myCmd, myAdapter or mySqldr. SetLanguage runs before the
' database calls, so mErrorMsg is set by the time any of their error boxes appear.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.DataSet
Imports Microsoft.Office.Interop
Imports Infragistics.Win
Imports DevExpress.XtraEditors.Repository


Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters: mFormtext is captured after SetLanguage, so the translated caption
    ''' becomes the base that ClearText passes to SetMode.
    ''' </summary>
    Private Sub Frm_personcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Only "ORG" and "FHD" change the layout; any other myFormSize value leaves the designer
    ''' layout. In FHD the grid grows from 249 to 518, a gain of 269, and the buttons move from 487
    ''' to 756, the same 269, so they stay under the grid.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New System.Drawing.Size(980, 249)
            BtnAddItem.Location = New System.Drawing.Point(8, 487)
            BtnRemoveItem.Location = New System.Drawing.Point(41, 487)

        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            ' The FHD language file and the seek grid are loaded only in this mode, because they
            ' belong to TabControlFHD.
            Call SetLanguageFHD()
            Call SetTempSeek()
            GridControl.Size = New System.Drawing.Size(980, 518)
            BtnAddItem.Location = New System.Drawing.Point(8, 756)
            BtnRemoveItem.Location = New System.Drawing.Point(41, 756)
        End If
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns one line at a time. Each line is split on commas, and
    ''' the first field is a tag that picks the helper for that control type. If the file is
    ''' missing, the method returns and the captions and messages keep their current values.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mSource As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(mSource) = False Then
            Exit Sub
        End If
        Dim sLine As String
        Dim mLabel As String
        Dim mStr() As String
        Using objReader As System.IO.StreamReader = System.IO.File.OpenText(mSource)
            ' Empties the phone-number editor's item list before any GRDRPP lines apply their
            ' entries.
            RpPersonphoneno.Items.Clear()
            sLine = objReader.ReadLine()
            Do While Not sLine Is Nothing
                mStr = Strings.Split(sLine, ",")
                mLabel = Trim(mStr(0))
                If mLabel = "LAB" Or mLabel = "BTN" Or mLabel = "CHB" Or mLabel = "TOT" Or mLabel = "GRB" Or mLabel = "TAB" Then Call ShowLangText(Me, TabControl, ToolTip, mStr)
                If mLabel = "RBT" Then Call ShowLangRadio(Me, TabControl, mStr)
                If mLabel = "CMB" Then Call ShowLangCombo(Me, TabControl, mStr)
                If mLabel = "FRM" Then Call ShowLangForm(Me, mStr)
                If mLabel = "TST" Or mLabel = "TSP" Then Call ShowLangToolStrip(Me, mStr)
                If mLabel = "GRD" Then Call ShowLangGrid(Me, GridView, mStr)
                If mLabel = "GRDRPP" Then Call ShowLangRpComboEdit(Me, RpPersonphoneno, mStr)
                ' For MSG lines the second field picks the message variable. For example,
                ' "MSG,ERR,..." sets mErrorMsg, which the catch blocks put in front of the
                ' exception text.
                If mLabel = "MSG" Then
                    If mStr(1) = "ADD" Then mAddMsg = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "EDT" Then mEditMsg = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "WAN" Then mWarningMsg = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "DUP" Then mDupMsg = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "ERR" Then mErrorMsg = ShowLangMSG(mStr(1), mStr)
                End If
                sLine = objReader.ReadLine()
                ' Reading stops at the first blank line, so any lines after it are ignored. At end
                ' of file ReadLine gives Nothing, Trim turns it into "", and the loop exits the
                ' same way.
                If Trim(sLine).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Uses the same line format as SetLanguage, read from &lt;form name&gt;FHD.ns, but targets
    ''' TabControlFHD and the seek grid. MSG and combo-editor lines are not handled here.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim n As Integer = 0
        Dim mtemp As String = ""
        Dim mSource As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If System.IO.File.Exists(mSource) = False Then
            Exit Sub
        End If

        Dim sLine As String
        Dim mLabel As String
        Dim mStr() As String
        Using objReader As System.IO.StreamReader = System.IO.File.OpenText(mSource)
            sLine = objReader.ReadLine()
            Do While Not sLine Is Nothing
                mStr = Strings.Split(sLine, ",")
                mLabel = Trim(mStr(0))
                If mLabel = "LAB" Or mLabel = "BTN" Or mLabel = "CHB" Or mLabel = "TOT" Or mLabel = "GRB" Or mLabel = "TAB" Then Call ShowLangText(Me, TabControlFHD, ToolTip, mStr)
                If mLabel = "RBT" Then Call ShowLangRadio(Me, TabControlFHD, mStr)
                If mLabel = "CMB" Then Call ShowLangCombo(Me, TabControlFHD, mStr)
                If mLabel = "FRM" Then Call ShowLangForm(Me, mStr)
                If mLabel = "TST" Or mLabel = "TSP" Then Call ShowLangToolStrip(Me, mStr)
                If mLabel = "GRD" Then Call ShowLangGrid(Me, GridViewSeekpersoncode, mStr)
                sLine = objReader.ReadLine()
                If Trim(sLine).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Loads the Permission row that matches myUserCode and this form's Name, then disables toolbar
    ''' buttons the user may not use.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection()
                myCmd = New System.Data.OleDb.OleDbCommand()
            Case 1
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand()
            Case 2
                myConn = New MySqlConnection()
                myCmd = New MySqlCommand
        End Select
        Dim mSQL As String = ""
        Dim mFormname As String
        mFormname = Me.Name
        Dim mUserParam As String = "@Usercode"
        Dim mFormParam As String = "@Formname"
        Dim mPrm As Object
        ' OleDb binds "?" placeholders by position, not by name. The two parameters must therefore
        ' be added in the order Usercode, then Formname, which is the order below.
        If myDatabasetype = 0 Then
            mUserParam = "?"
            mFormParam = "?"
        End If
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSQL = "Select * From Permission Where Usercode=" & mUserParam & " "
            mSQL = mSQL & "And Formname=" & mFormParam
            With myCmd

                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mPrm = .CreateParameter()
                mPrm.ParameterName = "@Usercode"
                mPrm.Value = myUserCode
                .Parameters.Add(mPrm)
                mPrm = .CreateParameter()
                mPrm.ParameterName = "@Formname"
                mPrm.Value = mFormname
                .Parameters.Add(mPrm)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. If there is no row, the m-flags keep their
            ' previous values and no button is disabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' The flags are upper-cased, so "n" also counts as a denial. Save is disabled only
                ' when both add and edit are "N"; one of them alone keeps it usable.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' BeginInvoke queues Close on the message loop, so the form closes after the Load
                ' handler has returned rather than in the middle of it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Puts the form back into Add mode, with empty text boxes, no picture, an empty mPathfile and
    ''' a fresh blank phone grid. mChkLoop is false during the reset and set back to true at the
    ''' end.
    ''' </summary>
    Private Sub ClearText()
        mChkLoop = False
        Call ClearPicture()
        Me.Text = SetMode(mFormtext, "Add")
        TxtPersoncode.Text = ""
        TxtPersontitle.Text = ""
        TxtPersonname.Text = ""
        TxtPersonnickname.Text = ""
        TxtDepart.Text = ""
        TxtPositions.Text = ""
        TxtPersonaddr1.Text = ""
        TxtPersonaddr2.Text = ""
        TxtPersonlawaddr1.Text = ""
        TxtPersonlawaddr2.Text = ""
        TxtPersonmail.Text = ""
        TxtPersonwebsite.Text = ""


        mPathfile = ""
        Call SetTempphone()
        TxtPersoncode.Focus()
        mChkLoop = True
    End Sub
    ''' <summary>
    ''' Queries Personphone with the code 'Blank' only to get the table's columns, binds that table
    ''' to GridControl, and then appends blank rows for typing in phone entries.
    ''' </summary>
    Private Sub SetTempphone()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
            Case 1
                myConn = New SqlClient.SqlConnection()
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select
        Dim mSQL As String = ""
        mSQL = "Select * From Personphone Where Personcode ='Blank' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0

                    myAdapter = New OleDb.OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)
                Case 1

                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                Case 2

                    myAdapter = New MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSQL, myConn)
            End Select
            Dim mTb As New DataSet()
            myAdapter.Fill(mTb, "Personphone")
            GridControl.DataSource = mTb.Tables("Personphone")
            ' 12 blank rows fit the ORG grid height of 249. FHD uses 27 for the taller grid of
            ' 518.
            Dim m As Integer = 12
            If myFormSize = "FHD" Then m = 27
            For i As Integer = 1 To m
                ' AddNewRow focuses the new row, so the three SetFocusedRowCellValue calls fill
                ' that row with empty strings.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Personphonetype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Personphoneno"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Personphoneext"), "")
            Next
            ' Returns focus to the top row after the rows have been appended.
            GridView.MoveFirst()
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            mChkLoop = True
            myConn.Close()


        End Try
    End Sub
    ''' <summary>
    ''' Binds the Personcode table to the FHD seek grid, filtered on the code 'XXXXBLANKXXXX' so the
    ''' grid gets the table's columns. It is called only from the FHD branch of Formsizemode.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
            Case 1
                myConn = New SqlClient.SqlConnection()
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select
        Dim mSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSQL = "Select * from Personcode Where Personcode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0

                    myAdapter = New OleDb.OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)
                Case 1

                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                Case 2

                    myAdapter = New MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSQL, myConn)
            End Select
            Dim mTb As New DataSet()
            myAdapter.Fill(mTb, "Personcode")
            GridControlSeekpersoncode.DataSource = mTb.Tables("Personcode")
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            ' Runs on both the success path and the error path, because Finally executes even
            ' after Exit Sub.
            myConn.Close()

        End Try
    End Sub


End Class
