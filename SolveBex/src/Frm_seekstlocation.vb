Imports MySql.Data.MySqlClient

''' <summary>
''' Lists the stock locations with the quantity of one item in each. The caller sets TxtStcode,
''' TxtStdes, TxtUsecount (the line's unit) and mStcut (the unit's stock-cut ratio) before
''' ShowDialog; a double-click or OK returns the chosen Locationcode in myFormParameterStrA.
''' </summary>
Public Class Frm_seekstlocation
    ''' <summary>
    ''' Prefix for every error message box in SeekData; SetLanguage replaces it when the language
    ''' file holds a MSG line whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ' Stock-cut ratio of the caller's unit (grid value "Stcut"); quantities are shown in that unit.
    Public mStcut As Object = 1

    ''' <summary>
    ''' Order matters: language texts are applied before the grid is filled, and both results are
    ''' cleared first, so a dialog closed without a pick returns empty strings.
    ''' </summary>
    Private Sub Frm_seekstlocation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        Call SeekData()
    End Sub

    ''' <summary>
    ''' Reads the form's language file line by line and splits each line on commas; the first field
    ''' picks the handler, and lines of any other type are skipped. A missing file leaves the
    ''' built-in texts. Reading ends at end of file or at the first blank line, so entries after a
    ''' blank line are ignored.
    ''' </summary>
    Public Sub SetLanguage()
        Dim oRead As System.IO.StreamReader
        Dim LineOfText As String
        Dim objType As String
        Dim aryList() As String
        Dim mLanguageFileName As String

        ' Example: a form named Frm_seekstlocation reads
        ' StartupPath\Language\Frm_seekstlocation.ns.
        mLanguageFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mLanguageFileName) Then
            Exit Sub
        End If
        oRead = System.IO.File.OpenText(mLanguageFileName)
        Try
            LineOfText = oRead.ReadLine()
            While Not LineOfText Is Nothing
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
                ' MSG lines need a second field, and only the ERR message is used by this form.
                If objType = "MSG" Then
                    If aryList(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(aryList(1), aryList)
                    End If
                End If
                LineOfText = oRead.ReadLine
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
    ''' Lists every location with the item's quantity there: from Stcard and Stcoderemain when
    ''' myCalcStockTotal is "N", otherwise from Stocklocation. The base quantity is divided by the
    ''' caller's stock-cut ratio.
    ''' </summary>
    Private Sub SeekData()
        Dim Strsql As String
        Dim mydataset As DataSet
        Dim mParam As String = "@Stcode"
        Dim mCut As Decimal = 1
        Dim i As Integer

        ' A non-numeric or zero ratio falls back to 1, so the division below never divides by
        ' zero. Example: a base quantity of 24 with Stcut 12 is shown as 2.
        If IsNumeric(mStcut) Then mCut = CDec(mStcut)
        If mCut = 0 Then mCut = 1

        ' OleDb takes positional ? placeholders, so mParam switches to ? there, while SQL Server
        ' and MySQL reuse the named @Stcode for every occurrence.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                mParam = "?"
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        ' Each location is listed once, with its sums taken by correlated subqueries, so a
        ' location without movements of the item still appears, with NULL sums.
        If myCalcStockTotal = "N" Then
            Strsql = "Select Locationcode.Locationcode,Locationcode.Locationdes,"
            Strsql = Strsql & " (Select Sum(Stcard.Instock-Stcard.Outstock) From Stcard Where Stcard.Stcode = " & mParam & " And Stcard.Locationcode = Locationcode.Locationcode) As Stcardquan,"
            Strsql = Strsql & " (Select Sum(Stcoderemain.Stremain) From Stcoderemain Where Stcoderemain.Stcode = " & mParam & " And Stcoderemain.Locationcode = Locationcode.Locationcode) As Remainquan"
            Strsql = Strsql & " From Locationcode Order By Locationcode.Locationcode"
        Else
            Strsql = "Select Locationcode.Locationcode,Locationcode.Locationdes,"
            Strsql = Strsql & " (Select Sum(Stocklocation.Quan) From Stocklocation Where Stocklocation.Stcode = " & mParam & " And Stocklocation.Locationcode = Locationcode.Locationcode) As Stcardquan,"
            ' In this branch Stocklocation alone holds the quantity, so the second term is a fixed
            ' 0.
            Strsql = Strsql & " 0 As Remainquan"
            Strsql = Strsql & " From Locationcode Order By Locationcode.Locationcode"
        End If
        Try
            With myConn
                ' myConn is shared, so a connection left open elsewhere is closed before its
                ' string is reset.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Strsql, myConn)
                    ' The N query holds two positional placeholders, and these two values of the
                    ' same code fill them in order.
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", TxtStcode.Text)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode2", TxtStcode.Text)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Strsql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", TxtStcode.Text)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Strsql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", TxtStcode.Text)
            End Select

            mydataset = New DataSet
            myAdapter.Fill(mydataset, "Locationcode")
            ' Quan is derived on the client: NULL sums count as 0, the two sums are added, and the
            ' total is divided by the cut ratio. Example: Stcardquan 30, Remainquan 6 and ratio 12
            ' give 3.
            mydataset.Tables("Locationcode").Columns.Add("Quan", GetType(Decimal))
            For i = 0 To mydataset.Tables("Locationcode").Rows.Count - 1
                Dim mQuan As Decimal = 0
                With mydataset.Tables("Locationcode").Rows(i)
                    If Not IsDBNull(.Item("Stcardquan")) Then mQuan = mQuan + CDec(.Item("Stcardquan"))
                    If Not IsDBNull(.Item("Remainquan")) Then mQuan = mQuan + CDec(.Item("Remainquan"))
                    .Item("Quan") = mQuan / mCut
                End With
            Next
            GridControl.DataSource = mydataset.Tables("Locationcode")
            ' Focuses the first row, so Enter or OK right after loading picks the first location.
            Me.GridView.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            ' On failure the message is shown and the connection is closed, and the grid keeps any
            ' earlier data source.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the focused row's code in A and its description in B. With no rows, both keep the
    ''' empty values set on load, and the form still closes.
    ''' </summary>
    Private Sub OKData()
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Locationcode").ToString()
            myFormParameterStrB = GridView.GetFocusedRowCellValue("Locationdes").ToString()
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
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter confirms like OK, F9 and Escape cancel like Exit, and Ctrl+L opens Frm_language unless
    ''' myVersion is SS.
    ''' </summary>
    Private Sub Frm_seekstlocation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim MyFrm As Frm_language

        If e.KeyCode = Keys.Enter Then
            Call OKData()
            Exit Sub
        End If
        If e.KeyCode = Keys.F9 Or e.KeyCode = Keys.Escape Then
            myFormParameterStrA = ""
            myFormParameterStrB = ""
            Me.Close()
            Exit Sub
        End If
        If e.Control = True And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then
                Exit Sub
            End If
            ' myFormParameterStrA carries this form's name to Frm_language only while that dialog
            ' is open. It is cleared afterwards, so it is not read as a picked location.
            myFormParameterStrA = Me.Name
            MyFrm = New Frm_language()
            ' ORG places the dialog at the stored screen point and FHD centres it; any other value
            ' keeps its default position.
            If myFormSize = "ORG" Then MyFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then MyFrm.StartPosition = FormStartPosition.CenterScreen
            MyFrm.ShowDialog()
            MyFrm.Dispose()
            myFormParameterStrA = ""
            Exit Sub
        End If
    End Sub

End Class
