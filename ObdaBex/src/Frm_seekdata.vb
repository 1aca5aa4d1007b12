''' <summary>
''' Lets the user search stock items, Arcode rows or Personcode rows by part of a code or name,
''' shows the matches in one of three grids, and returns the focused row's key to the caller through
''' the shared myFormParameterStrA and myFormParameterStrB. The checked radio button picks the
''' table: SeekData shows that table's grid and runs its query, and OKData reads the focused row and
''' closes the form. Each query runs on the shared myConn and myAdapter, and myDatabasetype (0, 1 or
''' 2) picks the OleDb, SqlClient or MySQL classes. Clicking a stock row runs CalcStockRemain, which
''' totals that item's remaining quantity into LbStremain. On load, texts from a language file
''' replace the form's designer captions.
''' </summary>
Public Class Frm_seekdata
    ''' <summary>
    ''' Prefix for every error box on this form; SetLanguage replaces it when the language file has
    ''' an MSG line whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekdata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both shared parameters start empty, so the caller sees no selection unless OKData fills
        ' them before the form closes.
        myFormParameterStrA = ""
        myFormParameterStrB = ""

        SetLanguage()
        GridControlStcode.Visible = True
        GridControlArcode.Visible = False
        GridControlPersoncode.Visible = False

        RadioButton1.Checked = True
        LbStremain.Text = "0.00"
        TxtSeek.Focus()
    End Sub
    ''' <summary>
    ''' Reads the language file one line at a time and splits each line on commas. The first field
    ''' is a code that picks the helper that applies the line, and for GRD lines the second field
    ''' names the grid. Reading stops at end of file or at the first blank line. If the file is
    ''' missing, the designer texts stay as they are.
    ''' </summary>
    Private Sub SetLanguage()
        Dim myLangfile As String = Application.StartupPath & "\Language\Frm_posseekdata.ns"
        If IO.File.Exists(myLangfile) = False Then Exit Sub
        Dim myFields() As String
        Using sr As IO.StreamReader = IO.File.OpenText(myLangfile)
            Dim sline, myCode As String
            sline = sr.ReadLine
            While Not sline Is Nothing
                myFields = Split(sline, ",")
                myCode = Trim(myFields(0))
                If myCode = "LAB" Or myCode = "BTN" Or _
                    myCode = "CHB" Or myCode = "TOT" Or _
                    myCode = "GRB" Or myCode = "TAB" Then
                    ShowLangText(Me, Me.TabControl, Me.ToolTip, myFields)
                End If
                If myCode = "RBT" Then ShowLangRadio(Me, Me.TabControl, myFields)
                If myCode = "CMB" Then ShowLangCombo(Me, Me.TabControl, myFields)
                If myCode = "FRM" Then ShowLangForm(Me, myFields)
                If myCode = "TST" Or myCode = "TSP" Then ShowLangToolStrip(Me, myFields)
                If myCode = "GRD" Then
                    If Trim(myFields(1)) = "GridViewArcode" Then ShowLangGrid(Me, Me.GridViewArcode, myFields)
                    If Trim(myFields(1)) = "GridViewStcode" Then ShowLangGrid(Me, Me.GridViewStcode, myFields)
                    If Trim(myFields(1)) = "GridViewPersoncode" Then ShowLangGrid(Me, Me.GridViewPersoncode, myFields)
                End If
                If myCode = "MSG" Then
                    If myFields(1) = "ERR" Then mErrorMsg = ShowLangMSG(myFields(1), myFields)
                End If
                sline = sr.ReadLine
                If Trim(sline).Length = 0 Then Exit While
            End While
            sr.Close()
        End Using
        TxtSeek.Focus()
    End Sub
    Private Function SqlParam(ByVal myName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & myName
    End Function
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
        TxtSeek.Focus()
    End Sub
    ''' <summary>
    ''' Each branch first shows only the grid it fills and then queries into it. Only one radio
    ''' button is checked at a time, so only one query runs.
    ''' </summary>
    Private Sub SeekData()
        If RadioButton1.Checked = True Then
            GridControlStcode.Visible = True
            GridControlArcode.Visible = False
            GridControlPersoncode.Visible = False
            SeekStcode()
        End If
        If RadioButton2.Checked = True Then
            GridControlStcode.Visible = False
            GridControlArcode.Visible = True
            GridControlPersoncode.Visible = False
            SeekArcode()
        End If
        If RadioButton3.Checked = True Then
            GridControlStcode.Visible = False
            GridControlArcode.Visible = False
            GridControlPersoncode.Visible = True
            SeekPersoncode()
        End If

    End Sub
    ''' <summary>
    ''' Finds stock items whose Stcode, Stbarcode or Stdes contains the typed text and binds them to
    ''' the stock grid, sorted by Stcode.
    ''' </summary>
    Private Sub SeekStcode()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myselect As String = ""
        Dim myDS As DataSet
        ' Wraps the text in SQL wildcards: "ABC" becomes "%ABC%" and matches any value that
        ' contains ABC. An empty box gives "%%", which matches every non-null value.
        Dim mySeekText As String = "%" & TxtSeek.Text & "%"

        myselect = "Select * From Stcodemain " & " Where Stcode Like " & SqlParam("Seek1") _
        & " Or Stbarcode  Like " & SqlParam("Seek2") _
        & " Or "
        myselect = myselect & "Stdes  Like " & SqlParam("Seek3") & " Order By Stcode "
        Try
            With myConn
                ' A connection left open by an earlier call is closed before the connection string
                ' is set again and the connection is reopened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(myselect, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myselect, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myselect, myConn)
            End Select
            ' Added in the same order as Seek1, Seek2 and Seek3 appear in the SQL, so the
            ' positional "?" binding of OleDb lines up with the names used by the other providers.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", mySeekText)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", mySeekText)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek3", mySeekText)
            myDS = New DataSet
            myAdapter.Fill(myDS, "Stcodemain")
            GridControlStcode.DataSource = myDS.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs whether or not the query failed. Close on a connection that is already closed
            ' does nothing, and the box is cleared so the next search starts empty.
            myConn.Close()
            TxtSeek.Text = ""
            TxtSeek.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as SeekStcode, but it matches Arcode or Arname and fills the Arcode grid.
    ''' </summary>
    Private Sub SeekArcode()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myselect As String = ""
        Dim myDS As DataSet
        Dim mySeekText As String = "%" & TxtSeek.Text & "%"

        myselect = "Select * From Arcode " & " Where Arcode Like " & SqlParam("Seek1") _
        & " Or Arname  Like " & SqlParam("Seek2") & " "
        myselect = myselect & "Order By Arcode "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(myselect, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myselect, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myselect, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", mySeekText)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", mySeekText)
            myDS = New DataSet
            myAdapter.Fill(myDS, "Arcode")
            GridControlArcode.DataSource = myDS.Tables("Arcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
            TxtSeek.Text = ""
            TxtSeek.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as SeekStcode, but it matches Personcode or Personname. When myEdition is "E", it
    ''' also keeps only rows for the current branch.
    ''' </summary>
    Private Sub SeekPersoncode()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myselect As String = ""
        Dim myDS As DataSet
        Dim mySeekText As String = "%" & TxtSeek.Text & "%"
        If myEdition = "E" Then
            ' The parentheses around the two Like tests are needed: without them And binds tighter
            ' than Or, and a Personcode match from any branch would get through the BranchNo
            ' filter.
            myselect = "Select * From Personcode " & " Where (Personcode Like " & SqlParam("Seek1") _
                & " Or Personname  Like " & SqlParam("Seek2") & ") And (BranchNo = " & SqlParam("BranchNo") & ") "
            myselect = myselect & "Order By Personcode "
        Else
            myselect = "Select * From Personcode " & " Where Personcode Like " & SqlParam("Seek1") _
                & " Or Personname  Like " & SqlParam("Seek2") & " "
            myselect = myselect & "Order By Personcode "
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(myselect, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myselect, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myselect, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", mySeekText)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", mySeekText)
            ' Added last because BranchNo is the last placeholder in the SQL.
            If myEdition = "E" Then myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
            myDS = New DataSet
            myAdapter.Fill(myDS, "Personcode")
            GridControlPersoncode.DataSource = myDS.Tables("Personcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
            TxtSeek.Text = ""
            TxtSeek.Focus()
        End Try
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Leaving with empty parameters tells the caller that nothing was chosen.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        Me.Close()
    End Sub


    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        TxtSeek.Text = ""
        TxtSeek.Focus()
    End Sub
    ''' <summary>
    ''' Enter in the search box runs the same search as the Seek button.
    ''' </summary>
    Private Sub TxtSeek_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSeek.KeyDown
        If e.KeyCode = Keys.Return Then
            SeekData()
        End If
    End Sub

    Private Sub Frm_seekdata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+L opens the language editor unless myVersion is "SS". StrA carries the name
        ' Frm_posseekdata, which matches the file name SetLanguage reads.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = "Frm_posseekdata"
                Dim myForm As New Frm_language
                myForm.Location = New Point(129, 101)
                myForm.ShowDialog()
                myForm.Dispose()

            End If
        End If
    End Sub

    Private Sub Frm_seekdata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character (code 13) as handled so it is not processed further as input.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The remaining-stock label and value apply only to stock items, so they are shown for this
    ''' choice and hidden by the other two radio buttons.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        GridControlStcode.Visible = True
        GridControlArcode.Visible = False
        GridControlPersoncode.Visible = False
        LabelRemain.Visible = True
        LbStremain.Visible = True
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        GridControlStcode.Visible = False
        GridControlArcode.Visible = True
        GridControlPersoncode.Visible = False
        LabelRemain.Visible = False
        LbStremain.Visible = False
    End Sub

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        GridControlStcode.Visible = False
        GridControlArcode.Visible = False
        GridControlPersoncode.Visible = True
        LabelRemain.Visible = False
        LbStremain.Visible = False
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        OKData()
    End Sub
    ''' <summary>
    ''' StrA names the list the choice came from ("Stcode", "Arcode" or "Personcode"), and StrB
    ''' holds the key column of that grid's focused row. The form then closes so the caller can read
    ''' both values.
    ''' </summary>
    Private Sub OKData()
        If RadioButton1.Checked = True Then
            myFormParameterStrA = "Stcode"
            myFormParameterStrB = GridViewStcode.GetFocusedRowCellValue("Stcode")
        End If
        If RadioButton2.Checked = True Then
            myFormParameterStrA = "Arcode"
            myFormParameterStrB = GridViewArcode.GetFocusedRowCellValue("Arcode")
        End If
        If RadioButton3.Checked = True Then
            myFormParameterStrA = "Personcode"
            myFormParameterStrB = GridViewPersoncode.GetFocusedRowCellValue("Personcode")
        End If

        Me.Close()
    End Sub
    Private Sub GridViewStcode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewStcode.DoubleClick
        OKData()
    End Sub
    Private Sub GridViewArcode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewArcode.DoubleClick
        OKData()
    End Sub
    Private Sub GridControlPersoncode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControlPersoncode.DoubleClick
        OKData()
    End Sub

    ''' <summary>
    ''' Moves the focus in whichever grid matches the checked radio button, then gives focus back to
    ''' the search box so typing can continue.
    ''' </summary>
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        If RadioButton1.Checked = True Then GridViewStcode.MovePrev()
        If RadioButton2.Checked = True Then GridViewArcode.MovePrev()
        If RadioButton3.Checked = True Then GridViewPersoncode.MovePrev()
        TxtSeek.Focus()
    End Sub
    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        If RadioButton1.Checked = True Then GridViewStcode.MoveNext()
        If RadioButton2.Checked = True Then GridViewArcode.MoveNext()
        If RadioButton3.Checked = True Then GridViewPersoncode.MoveNext()
        TxtSeek.Focus()
    End Sub
    ''' <summary>
    ''' Hands the current search text to Frm_keyboard in StrB and reads the edited text back from
    ''' StrA. An empty StrA clears the box. Both values are then reset so they are not later read as
    ''' a grid selection.
    ''' </summary>
    Private Sub BtnKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKey.Click
        myFormParameterStrA = ""
        myFormParameterStrB = Trim(TxtSeek.Text)
        Dim myForm As New Frm_keyboard
        ' Places the keyboard form at the bottom of the primary screen's working area, centred
        ' across its width.
        myForm.Top = (Screen.PrimaryScreen.WorkingArea.Height - myForm.Height) / 1
        myForm.Left = (Screen.PrimaryScreen.WorkingArea.Width - myForm.Width) / 2
        myForm.ShowDialog(Me)
        myForm.Dispose()

        If myFormParameterStrA.Length > 0 Then
            TxtSeek.Text = Trim(myFormParameterStrA)
        Else
            TxtSeek.Text = ""
        End If
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        TxtSeek.Focus()
    End Sub

    ''' <summary>
    ''' Clicking a stock row recalculates the remaining quantity for that row's Stcode.
    ''' </summary>
    Private Sub GridViewStcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewStcode.Click
        CalcStockRemain(GridViewStcode.GetFocusedRowCellValue("Stcode"))
    End Sub
    ''' <summary>
    ''' Total remaining stock is Sum(Instock) minus Sum(Outstock) from Stcard, plus Stremain from
    ''' Stcoderemain. When myEdition is "E", both reads are limited to myLocationcode. Otherwise
    ''' every location is summed. For example, 120 in, 45 out and 10 remaining give 85, shown as
    ''' "85.00".
    ''' </summary>
    Private Sub CalcStockRemain(ByVal SeekCode As String)
        Dim myselect As String

        ' A blank code skips the database work and leaves LbStremain at its last value.
        If Trim(SeekCode).Length = 0 Then Exit Sub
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
        Try
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' An aggregate query returns one row even when no Stcard rows match, but the sums are
            ' then null. The IsDBNull checks below keep such sums at zero.
            myselect = "Select Sum(Instock) As Instocks, Sum(Outstock) As Outstocks From Stcard Where Stcode=" & SqlParam("Stcode") & " "
            If myEdition = "E" Then
                myselect = myselect & " And Locationcode = " & SqlParam("Locationcode")
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myselect
                .Connection = myConn
                ' Parameters are cleared because myCmd is reused for the second query, which adds
                ' the same names again.
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", SeekCode)
                If myEdition = "E" Then .Parameters.AddWithValue("@Locationcode", myLocationcode)
                mySqldr = .ExecuteReader()
            End With
            Dim Instock As Decimal = Decimal.Zero
            Dim Outstock As Decimal = Decimal.Zero
            ' Read is called before HasRows is tested. Only when a row exists are its values
            ' copied; otherwise the zero defaults stay.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Instocks")) Then Instock = mySqldr.Item("Instocks")
                If Not IsDBNull(mySqldr.Item("Outstocks")) Then Outstock = mySqldr.Item("Outstocks")
            End If
            mySqldr.Close()

            Dim StremainQuan As Decimal = Decimal.Zero
            If myEdition = "E" Then
                ' When myEdition is "E", Stremain is read without Sum, so the value comes from the
                ' first row the reader returns for this code and location. If there is no such
                ' row, HasRows is false and the quantity stays zero.
                myselect = "Select  Stremain As StremainQuan From  Stcoderemain " & " Where Stcode =" & SqlParam("Stcode") & " "
                myselect = myselect & " And Locationcode = " & SqlParam("Locationcode")
            Else
                ' Without that edition, Stremain is summed over every row for the code, which
                ' gives one total across all locations.
                myselect = "Select  Sum(Stremain) As StremainQuan  From  Stcoderemain " & " Where Stcode =" & SqlParam("Stcode") & " "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myselect
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", SeekCode)
                If myEdition = "E" Then .Parameters.AddWithValue("@Locationcode", myLocationcode)
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("StremainQuan")) Then StremainQuan = mySqldr.Item("StremainQuan")
            End If
            mySqldr.Close()

            Dim StremainTotal As Decimal = Decimal.Zero
            ' For example, 1000.5 in, 250 out and 484 remaining give 1234.5, which the pattern
            ' below shows as "1,234.50".
            StremainTotal = Instock - Outstock + StremainQuan
            ' Zero is written out by hand. The pattern keeps one digit before the point, so
            ' fractions such as half a unit show "0.50".
            If StremainTotal = 0 Then
                LbStremain.Text = "0.00"
            Else
                LbStremain.Text = Format(StremainTotal, "#,###,###,##0.00")
            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
End Class
