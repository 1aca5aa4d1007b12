Imports MySql.Data.MySqlClient

''' <summary>
''' Lists the units (Stcodecount rows) of one item. The caller sets TxtStcode and TxtStdes before
''' ShowDialog; a double-click or OK returns the chosen Stitem in myFormParameterStrA (blank = none).
''' </summary>
Public Class Frm_seekstcount
    ''' <summary>
    ''' Default prefix shown before exception text in error messages. SetLanguage replaces it when
    ''' the language file has a MSG line whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    ''' <summary>
    ''' Language texts are applied before SeekData, so the grid is filled under its translated
    ''' captions. Both return parameters are cleared first, so closing without a choice hands back
    ''' blanks.
    ''' </summary>
    Private Sub Frm_seekstcount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        Call SeekData()
    End Sub

    Public Sub SetLanguage()
        Dim oRead As System.IO.StreamReader
        Dim LineOfText As String
        Dim objType As String
        Dim aryList() As String
        Dim mLanguageFileName As String

        ' The file is named after the form and read from the Language folder under the startup
        ' path. If it is missing, the designer texts and the default error prefix stay as they
        ' are.
        mLanguageFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mLanguageFileName) Then
            Exit Sub
        End If
        oRead = System.IO.File.OpenText(mLanguageFileName)
        Try
            LineOfText = oRead.ReadLine()
            While Not LineOfText Is Nothing
                ' Each line is split on commas, and its first field selects the handler. Lines
                ' with any other type code are skipped.
                aryList = Split(LineOfText, ",")
                objType = Trim(aryList(0))
                If objType = "LAB" Or objType = "BTN" Or objType = "CHB" Or objType = "TOT" Or objType = "GRB" Or objType = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, aryList)
                End If
                If objType = "FRM" Then
                    Call ShowLangForm(Me, aryList)
                End If
                If objType = "GRD" Then
                    Call ShowLangGrid(Me, GridView, aryList)
                End If
                If objType = "MSG" Then
                    If aryList(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(aryList(1), aryList)
                    End If
                End If
                LineOfText = oRead.ReadLine
                ' Reading stops at end of file, because Trim of Nothing gives an empty string. It
                ' also stops at the first blank line, so any lines after a blank line are ignored.
                If Trim(LineOfText).Length = 0 Then Exit While
            End While
            oRead.Close()
        Finally
            If oRead IsNot Nothing Then
                oRead.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid with the units of the item in TxtStcode.
    ''' </summary>
    Private Sub SeekData()
        Dim Strsql As String
        Dim mydataset As DataSet
        Dim mParam As String = "@Stcode"

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                ' OleDb takes a positional "?" placeholder, while SqlClient and MySQL take the
                ' named @Stcode. The parameter added below keeps the @Stcode name in every case,
                ' and OleDb binds it by position.
                mParam = "?"
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Strsql = "Select Stcode,Stitem,Usecount,Stcut,Barcodeitem,PriceA,PriceB,PriceC,PriceD,PriceE From Stcodecount "
        Strsql = Strsql & "Where Stcode = " & mParam & " Order By Stitem"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Strsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Strsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Strsql, myConn)
            End Select
            ' The caller must fill TxtStcode before the form loads, because this runs from Load.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", TxtStcode.Text)

            mydataset = New DataSet
            myAdapter.Fill(mydataset, "Stcodecount")
            GridControl.DataSource = mydataset.Tables("Stcodecount")
            ' Focusing the first row lets Enter or OK return the first unit without a click.
            Me.GridView.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub OKData()
        ' With an empty grid, nothing is written, so both parameters keep the blanks set in Load.
        If GridView.RowCount > 0 Then
            ' The chosen unit is returned in myFormParameterStrA, and its Usecount in
            ' myFormParameterStrB.
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Stitem").ToString()
            myFormParameterStrB = GridView.GetFocusedRowCellValue("Usecount").ToString()
        End If
        Me.Close()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        Call OKData()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Call OKData()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Clearing both values tells the caller that no unit was chosen.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        Me.Close()
    End Sub

    Private Sub Frm_seekstcount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim MyFrm As Frm_language

        If e.KeyCode = Keys.Enter Then
            Call OKData()
            Exit Sub
        End If
        ' F9 and Escape cancel in the same way as BtnExit.
        If e.KeyCode = Keys.F9 Or e.KeyCode = Keys.Escape Then
            myFormParameterStrA = ""
            myFormParameterStrB = ""
            Me.Close()
            Exit Sub
        End If
        ' Ctrl+L opens the language editor unless myVersion is "SS". The form's name is passed to
        ' the editor through myFormParameterStrA, which is cleared again after the editor closes.
        If e.Control = True And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then
                Exit Sub
            End If
            myFormParameterStrA = Me.Name
            MyFrm = New Frm_language()
            ' With "ORG" the editor is placed at myScreenX and myScreenY. With "FHD" it is
            ' centered on the screen.
            If myFormSize = "ORG" Then MyFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then MyFrm.StartPosition = FormStartPosition.CenterScreen
            MyFrm.ShowDialog()
            MyFrm.Dispose()
            myFormParameterStrA = ""
            Exit Sub
        End If
    End Sub

End Class
