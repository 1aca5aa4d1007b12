' Document picker for transfer documents (Transferhead); caller: Frm_transfer.5 (BtnSeek) (../shared/gaps/solvebex.md 1b),
' a copy of Frm_seekaradd: double-click returns the Docno in myFormParameterStrA.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Public Class Frm_seektransfer
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_seektransfer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub

    Public Sub SetLanguage()
        Dim FileNameLng As String
        FileNameLng = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(FileNameLng) Then
            Exit Sub
        End If
        Using ReadLng As System.IO.StreamReader = System.IO.File.OpenText(FileNameLng)
            Dim LineOfText As String = ReadLng.ReadLine()
            Do While Not LineOfText Is Nothing
                Dim words As String() = Split(LineOfText, ",")
                Dim TextTran As String = Trim(words(0))
                If TextTran = "LAB" Or TextTran = "BTN" Or TextTran = "CHB" Or TextTran = "TOT" Or TextTran = "GRB" Or TextTran = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, words)
                End If
                If TextTran = "RBT" Then
                    ShowLangRadio(Me, TabControl, words)
                End If
                If TextTran = "CMB" Then
                    ShowLangCombo(Me, TabControl, words)
                End If
                If TextTran = "FRM" Then
                    ShowLangForm(Me, words)
                End If
                If TextTran = "TST" Or TextTran = "TSP" Then
                    ShowLangToolStrip(Me, words)
                End If
                If TextTran = "GRD" Then
                    ShowLangGrid(Me, GridView, words)
                End If
                If TextTran = "MSG" Then
                    If words(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(words(1), words)
                    End If
                End If
                LineOfText = ReadLng.ReadLine()
                If Trim(LineOfText).Length = 0 Then
                    Exit Do
                End If
            Loop
            ReadLng.Close()
        End Using
    End Sub

    Private Sub BtnSeek_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select
        Dim ds As DataSet
        Dim stractivity As String = ""
        Dim ParamSeek As String = "@Seek"
        Dim ParamBranch As String = "@BranchNo"
        Dim UseSeek As Boolean = False
        If myDatabasetype = 0 Then
            ParamSeek = "?"
            ParamBranch = "?"
        End If
        If RadioButton1.Checked = True Then
            stractivity = "Select * From Transferhead Where Days Between " & SeekDate(TxtBegin.DateTime) & " And " & SeekDate(TxtEnd.DateTime) & " "
        End If
        If RadioButton2.Checked = True Then
            stractivity = "Select * From Transferhead Where Personname Like " & ParamSeek & " "
            UseSeek = True
        End If
        If RadioButton3.Checked = True Then
            stractivity = "Select * From Transferhead Where Personcode Like " & ParamSeek & " "
            UseSeek = True
        End If
        If RadioButton4.Checked = True Then
            stractivity = "Select * From Transferhead Where Docno Like " & ParamSeek & " "
            UseSeek = True
        End If
        stractivity = stractivity & " And BranchNo=" & ParamBranch & " Order By Days,Docno"
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(stractivity, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(stractivity, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(stractivity, myConn)
            End Select
            If UseSeek Then
                myAdapter.SelectCommand.Parameters.AddWithValue(ParamSeek, "%" & TxtSeek.Text & "%")
            End If
            myAdapter.SelectCommand.Parameters.AddWithValue(ParamBranch, myBranchNo)
            ds = New DataSet
            myAdapter.Fill(ds, "Transferhead")
            GridControl.DataSource = ds.Tables("Transferhead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        TxtSeek.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
        RadioButton1.Checked = True
        TxtBegin.Focus()
    End Sub

    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub GridView_DoubleClick(sender As System.Object, e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        End If
        Me.Close()
    End Sub

    Private Sub Frm_seektransfer_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F7 Then
            SeekData()
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                Dim LanguageFrm As Frm_language
                myFormParameterStrA = Me.Name
                LanguageFrm = New Frm_language
                If myFormSize = "ORG" Then
                    LanguageFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    LanguageFrm.StartPosition = FormStartPosition.CenterScreen
                End If
                LanguageFrm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_seektransfer_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub RadioButton1_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton1.Click
        TxtSeek.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

    Private Sub RadioButton2_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton2.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

    Private Sub RadioButton3_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton3.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

    Private Sub RadioButton4_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton4.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub
End Class
