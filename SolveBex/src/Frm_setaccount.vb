' Loads and saves the single set of default posting account codes kept in the Setaccount table. On
' load, the form applies text from a language file and checks the Permission row for the current
' user and this form. It then picks the ORG or FHD layout and fills eleven text boxes from
' Setaccount. Every database method rebuilds the shared myConn/myCmd objects for the provider
' chosen by myDatabasetype, then opens and closes its own connection. Account codes come from a
' Frm_seekaccsubcode dialog, read back through myFormParameterStrA, or in the FHD layout from a
' search grid. Saving replaces the table's rows inside one transaction and copies the codes into
' program-wide variables.
Imports MySql.Data.MySqlClient
Public Class Frm_setaccount
    ''' <summary>
    ''' Permission flags start as "Y", so a user with no matching Permission row, or a failed
    ''' permission query, keeps full open and save rights.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Default message prefixes; SetLanguage replaces them when the language file holds MSG lines
    ''' tagged ERR or ADD.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "

    Private Sub Frm_setaccount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The language file is prepared before SetLanguage reads it, and mFormtext is captured
        ' afterwards so it holds the translated caption.
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        ' The permission check runs before any data is shown. It also leaves myConn and myCmd
        ' built for the current provider, and SetTempSeek, called from Formsizemode, reuses that
        ' myConn.
        CleckPermission()
        Formsizemode()
        ShowSetaccount()
    End Sub

    ''' <summary>
    ''' Any myFormSize other than "ORG" or "FHD" leaves the designer size and TabControlFHD
    ''' visibility unchanged.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            ' Only the FHD layout loads the second language file and prepares the account search
            ' grid.
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub

    ''' <summary>
    ''' Reads one comma-separated instruction per line and dispatches on the type code in the first
    ''' field. If the file is missing, the designer text and default messages stay.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mfilename As String
        mfilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(mfilename) Then Exit Sub
        Using aReader As IO.StreamReader = IO.File.OpenText(mfilename)
            Dim sLine As String
            Dim aDat() As String
            Dim myType As String
            sLine = aReader.ReadLine
            Do Until sLine Is Nothing
                aDat = Split(sLine, ",")
                myType = Trim(aDat(0))
                ' Plain text controls, tooltips, group boxes and tabs are searched inside
                ' TabControl for the standard layout.
                If myType = "LAB" Or myType = "BTN" Or myType = "CHB" Or myType = "TOT" Or myType = "GRB" Or myType = "TAB" Then ShowLangText(Me, TabControl, ToolTip, aDat)
                If myType = "RBT" Then ShowLangRadio(Me, TabControl, aDat)
                If myType = "FRM" Then ShowLangForm(Me, aDat)
                If myType = "TST" Or myType = "TSP" Then ShowLangToolStrip(Me, aDat)
                ' A MSG line's second field selects which prompt it replaces; for example
                ' "MSG,ADD,…" sets the save confirmation text.
                If myType = "MSG" Then
                    If aDat(1) = "ADD" Then mAddMsg = ShowLangMSG(aDat(1), aDat)
                    If aDat(1) = "ERR" Then mErrorMsg = ShowLangMSG(aDat(1), aDat)
                End If
                sLine = aReader.ReadLine
                ' Reading stops at the first blank line as well as at end of file; Trim of Nothing
                ' gives an empty string, so the end of file also exits here.
                If Trim(sLine).Length = 0 Then Exit Do
            Loop
            aReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Works like SetLanguage, but targets TabControlFHD and the FHD file, and also handles combo
    ''' boxes and the search grid's columns. It has no MSG branch, so prompts come only from the
    ''' standard file.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim i As Integer = 0
        Dim myArray As String = ""
        Dim mfilename As String
        mfilename = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not IO.File.Exists(mfilename) Then Exit Sub
        Using aReader As IO.StreamReader = IO.File.OpenText(mfilename)
            Dim sLine As String
            Dim aDat() As String
            Dim myType As String
            sLine = aReader.ReadLine
            Do Until sLine Is Nothing
                aDat = Split(sLine, ",")
                myType = Trim(aDat(0))
                If myType = "LAB" Or myType = "BTN" Or myType = "CHB" Or myType = "TOT" Or myType = "GRB" Or myType = "TAB" Then ShowLangText(Me, TabControlFHD, ToolTip, aDat)
                If myType = "RBT" Then ShowLangRadio(Me, TabControlFHD, aDat)
                If myType = "CMB" Then ShowLangCombo(Me, TabControlFHD, aDat)
                If myType = "FRM" Then ShowLangForm(Me, aDat)
                If myType = "TST" Or myType = "TSP" Then ShowLangToolStrip(Me, aDat)
                If myType = "GRD" Then ShowLangGrid(Me, GridViewSeekacccode, aDat)
                sLine = aReader.ReadLine
                If Trim(sLine).Length = 0 Then Exit Do
            Loop
            aReader.Close()
        End Using
    End Sub

    Private Function SqlParamName(ByVal mIndex As Integer) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & mIndex
    End Function

    ''' <summary>
    ''' Looks up the Permission row for myUserCode and this form's Name and applies its Canopen and
    ''' Canadd flags.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim myQuery As String = ""
        Dim mformname As String = Me.Name
        Dim myoledrd As OleDb.OleDbDataReader
        Dim mysqlrd As SqlClient.SqlDataReader
        Dim mymysqlrd As MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '-------Check permission------------
            myQuery = "Select * From Permission Where Usercode=" & SqlParamName(1) & " "
            myQuery = myQuery & "And Formname=" & SqlParamName(2)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Parameters.AddWithValue(SqlParamName(1), myUserCode)
                .Parameters.AddWithValue(SqlParamName(2), mformname)
                ' The reader goes into the shared mySqldr variable, and only the first row is
                ' read.
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased, so "n" in the table denies access just like "N".
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                If mCanadd = "N" Then
                    ' Disabling the button only covers the toolbar; SaveData and AddData test
                    ' mCanadd again for the F2 key path.
                    ToolStripSave.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' The close is posted to the message queue, so the Load handler still finishes
                    ' its remaining calls before the form closes.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' On any error the flags stay at their "Y" defaults.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the first row of Setaccount into the eleven account boxes; an empty table leaves every
    ''' box blank.
    ''' </summary>
    Private Sub ShowSetaccount()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim myQuery As String = ""
        Dim myoledrd As OleDb.OleDbDataReader
        Dim mysqlrd As SqlClient.SqlDataReader
        Dim mymysqlrd As MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '--------------Setaccount----------------
            myQuery = "Select * From Setaccount "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Saletaxacc alone is tested for DBNull, and it gates filling all eleven boxes.
                If Not IsDBNull(mySqldr.Item("Saletaxacc")) Then
                    TxtSaletaxacc.Text = mySqldr.Item("Saletaxacc")
                    TxtBuytaxacc.Text = mySqldr.Item("Buytaxacc")
                    TxtSaleacc.Text = mySqldr.Item("Saleacc")
                    TxtBuyacc.Text = mySqldr.Item("Buyacc")
                    TxtCashacc.Text = mySqldr.Item("Cashacc")
                    TxtPurchasediscountacc.Text = mySqldr.Item("Purchasediscountacc")
                    TxtSalediscountacc.Text = mySqldr.Item("Salediscountacc")
                    TxtSalereturnacc.Text = mySqldr.Item("Salereturnacc")
                    TxtPurchasereturnacc.Text = mySqldr.Item("Purchasereturnacc")
                    TxtArholdtaxacc.Text = mySqldr.Item("Arholdtaxacc")
                    TxtApholdtaxacc.Text = mySqldr.Item("Apholdtaxacc")
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by sending Tab or Shift+Tab. F2 saves
    ''' and F9 closes.
    ''' </summary>
    Private Sub Frm_setaccount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myform As Frm_language = New Frm_language
                ' ORG places the dialog at the stored screen point, while FHD centres it on the
                ' screen.
                If myFormSize = "ORG" Then
                    myform.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myform.StartPosition = FormStartPosition.CenterScreen
                End If
                myform.ShowDialog()
                myform.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter is marked handled after KeyDown has already turned it into a Tab, so the character is
    ''' not processed further.
    ''' </summary>
    Private Sub Frm_setaccount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' Binds the FHD search grid to an Acccode result filtered on a fixed literal, so the grid has
    ''' its column layout before any search runs. It connects with myAccStrConn, the account-code
    ''' database, rather than myStrConn.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDb.OleDbConnection
            Case 1
                myAccConn = New SqlClient.SqlConnection
            Case 2
                myAccConn = New MySqlConnection
        End Select
        Dim myQuery As String = ""
        Dim DS As DataSet
        Try
            ' This reuses the myConn object built by the earlier permission check, only swapping
            ' its connection string.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            myQuery = "Select * from Acccode Where Acccode = 'XXXXBLANKXXXX' "
            ' The adapter and command classes must match the provider of myConn, so they are
            ' chosen by the same myDatabasetype switch.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(myQuery, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myQuery, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
            End Select
            DS = New DataSet
            myAdapter.Fill(DS, "Acccode")
            GridControlSeekacccode.DataSource = DS.Tables("Acccode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Entry point for both the toolbar button and F2. The form closes once AddData returns,
    ''' whether the user confirmed, declined or the save raised an error.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" Then Exit Sub
        AddData()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the Setaccount contents with the current box values after a Yes/No confirmation.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim myQuery As String = ""
        Dim myoledrd As OleDb.OleDbDataReader
        Dim myoledTr As OleDb.OleDbTransaction
        Dim mysqlrd As SqlClient.SqlDataReader
        Dim mysqlTr As SqlClient.SqlTransaction
        Dim mymysqlrd As MySqlDataReader
        Dim mymysqlTr As MySqlTransaction
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The delete and the insert share one ReadCommitted transaction, so a failed insert
            ' rolls back the delete as well.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '--------------Setaccount-------------------
            myQuery = "Delete From Setaccount  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            myQuery = "Insert Into Setaccount  (Saletaxacc,Buytaxacc,Saleacc,Buyacc,Cashacc,Purchasediscountacc,Salediscountacc,Salereturnacc,Purchasereturnacc,Arholdtaxacc, Apholdtaxacc) "
            ' Eleven placeholders match the eleven listed columns. With OleDb this gives "Values
            ' (?,?,…,?)", and with the other providers "Values (@p1,@p2,…,@p11)".
            myQuery = myQuery & "Values (" & SqlParamName(1) & ","
            myQuery = myQuery & SqlParamName(2) & ","
            myQuery = myQuery & SqlParamName(3) & ","
            myQuery = myQuery & SqlParamName(4) & ","
            myQuery = myQuery & SqlParamName(5) & ","
            myQuery = myQuery & SqlParamName(6) & ","
            myQuery = myQuery & SqlParamName(7) & ","
            myQuery = myQuery & SqlParamName(8) & ","
            myQuery = myQuery & SqlParamName(9) & ","
            myQuery = myQuery & SqlParamName(10) & ","
            myQuery = myQuery & SqlParamName(11) & ")"
            ' This array's order must match the column list, because parameters are added by
            ' position and OleDb binds them only by order.
            Dim mValues() As String = {TxtSaletaxacc.Text, TxtBuytaxacc.Text, TxtSaleacc.Text, TxtBuyacc.Text, TxtCashacc.Text, TxtPurchasediscountacc.Text, TxtSalediscountacc.Text, TxtSalereturnacc.Text, TxtPurchasereturnacc.Text, TxtArholdtaxacc.Text, TxtApholdtaxacc.Text}
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Transaction = myTr
                For i As Integer = 0 To mValues.Length - 1
                    ' Text is stored as entered, so an empty box is saved as an empty string, not
                    ' NULL.
                    .Parameters.AddWithValue(SqlParamName(i + 1), mValues(i))
                Next
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            myConn.Close()
            ' The shared account variables are updated only after a successful commit, so on
            ' failure they keep their previous values.
            mySaletaxacc = TxtSaletaxacc.Text
            myBuytaxacc = TxtBuytaxacc.Text
            mySaleacc = TxtSaleacc.Text
            myBuyacc = TxtBuyacc.Text
            myCashacc = TxtCashacc.Text
            myPurchasediscountacc = TxtPurchasediscountacc.Text
            mySalediscountacc = TxtSalediscountacc.Text
            mySalereturnacc = TxtSalereturnacc.Text
            myPurchasereturnacc = TxtPurchasereturnacc.Text
            myArholdtaxacc = TxtArholdtaxacc.Text
            myApholdtaxacc = TxtApholdtaxacc.Text
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback errors are swallowed, for example when the failure happened before the
            ' transaction began.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each seek button is skipped unless account linking is on and an account connection string is
    ''' set. myFormParameterStrB passes a selector value to the dialog before it opens.
    ''' </summary>
    Private Sub BtnSeekAcccode1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAcccode1.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        myFormParameterStrB = "2"
        Dim myform As Frm_seekaccsubcode = New Frm_seekaccsubcode
        If myFormSize = "ORG" Then
            myform.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myform.StartPosition = FormStartPosition.CenterScreen
        End If
        myform.ShowDialog(Me)
        myform.Dispose()
        ' A blank result leaves the box unchanged, so cancelling the dialog keeps the current
        ' code.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtSaletaxacc.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same flow as BtnSeekAcccode1, with selector "1", filling TxtBuytaxacc.
    ''' </summary>
    Private Sub BtnSeekAcccode2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAcccode2.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        myFormParameterStrB = "1"
        Dim myform As Frm_seekaccsubcode = New Frm_seekaccsubcode
        If myFormSize = "ORG" Then
            myform.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myform.StartPosition = FormStartPosition.CenterScreen
        End If
        myform.ShowDialog(Me)
        myform.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBuytaxacc.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same flow, with selector "4", filling TxtSaleacc.
    ''' </summary>
    Private Sub BtnSeekAcccode3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAcccode3.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        myFormParameterStrB = "4"
        Dim myform As Frm_seekaccsubcode = New Frm_seekaccsubcode
        If myFormSize = "ORG" Then
            myform.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myform.StartPosition = FormStartPosition.CenterScreen
        End If
        myform.ShowDialog(Me)
        myform.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtSaleacc.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same flow, with selector "5", filling TxtBuyacc.
    ''' </summary>
    Private Sub BtnSeekAcccode4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAcccode4.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        myFormParameterStrB = "5"
        Dim myform As Frm_seekaccsubcode = New Frm_seekaccsubcode
        If myFormSize = "ORG" Then
            myform.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myform.StartPosition = FormStartPosition.CenterScreen
        End If
        myform.ShowDialog(Me)
        myform.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBuyacc.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same flow, with selector "1", filling TxtCashacc.
    ''' </summary>
    Private Sub BtnSeekAcccode5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAcccode5.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        myFormParameterStrB = "1"
        Dim myform As Frm_seekaccsubcode = New Frm_seekaccsubcode
        If myFormSize = "ORG" Then
            myform.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myform.StartPosition = FormStartPosition.CenterScreen
        End If
        myform.ShowDialog(Me)
        myform.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtCashacc.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same flow, with selector "4", filling TxtPurchasediscountacc.
    ''' </summary>
    Private Sub BtnSeekAcccode6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAcccode6.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        myFormParameterStrB = "4"
        Dim myform As Frm_seekaccsubcode = New Frm_seekaccsubcode
        If myFormSize = "ORG" Then
            myform.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myform.StartPosition = FormStartPosition.CenterScreen
        End If
        myform.ShowDialog(Me)
        myform.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtPurchasediscountacc.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same flow, with selector "5", filling TxtSalediscountacc.
    ''' </summary>
    Private Sub BtnSeekAcccode7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAcccode7.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        myFormParameterStrB = "5"
        Dim myform As Frm_seekaccsubcode = New Frm_seekaccsubcode
        If myFormSize = "ORG" Then
            myform.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myform.StartPosition = FormStartPosition.CenterScreen
        End If
        myform.ShowDialog(Me)
        myform.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtSalediscountacc.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same flow, with selector "4", filling TxtSalereturnacc.
    ''' </summary>
    Private Sub BtnSeekAcccode8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAcccode8.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        myFormParameterStrB = "4"
        Dim myform As Frm_seekaccsubcode = New Frm_seekaccsubcode
        If myFormSize = "ORG" Then
            myform.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myform.StartPosition = FormStartPosition.CenterScreen
        End If
        myform.ShowDialog(Me)
        myform.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtSalereturnacc.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same flow, with selector "5", filling TxtPurchasereturnacc.
    ''' </summary>
    Private Sub BtnSeekAcccode9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAcccode9.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        myFormParameterStrB = "5"
        Dim myform As Frm_seekaccsubcode = New Frm_seekaccsubcode
        If myFormSize = "ORG" Then
            myform.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myform.StartPosition = FormStartPosition.CenterScreen
        End If
        myform.ShowDialog(Me)
        myform.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtPurchasereturnacc.Text = myFormParameterStrA
        End If
    End Sub

    Private Sub BtnSeekacccode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekacccode.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Searches Acccode in the account database for the search text in either the code or the
    ''' description. The results, ordered by code, are bound to the FHD grid.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDb.OleDbConnection
            Case 1
                myAccConn = New SqlClient.SqlConnection
            Case 2
                myAccConn = New MySqlConnection
        End Select
        Dim myQuery As String = ""
        Dim DS As DataSet
        Try
            ' The search reuses whatever myConn object the last database method built, pointing it
            ' at myAccStrConn.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            ' Two separate placeholders are built because OleDb's positional "?" needs one
            ' parameter per marker, even though both get the same value.
            Dim myword() As String = {"Select * From Acccode " + _
            "Where Acccode Like ", SqlParamName(1), " " + _
            "or Accdes Like ", SqlParamName(2), ""}
            myQuery = String.Concat(myword)
            myQuery = myQuery & " Order by Acccode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(myQuery, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myQuery, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
            End Select
            ' The text is wrapped in wildcards, so typing "41" gives "%41%", which matches codes
            ' such as 4100 or 1410 and descriptions containing 41. An empty box gives "%%", which
            ' returns every row with a non-null code or description.
            myAdapter.SelectCommand.Parameters.AddWithValue(SqlParamName(1), "%" & TxtSeekacccode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue(SqlParamName(2), "%" & TxtSeekacccode.Text & "%")
            DS = New DataSet
            myAdapter.Fill(DS, "Acccode")
            GridControlSeekacccode.DataSource = DS.Tables("Acccode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' The wait cursor is reset in Finally, so it is restored whether or not the search
            ' fails.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each click copies the focused row's Acccode into the first box, in form order, whose trimmed
    ''' text is empty, and then stops. For example, if the first three boxes are filled, the click
    ''' fills TxtBuyacc. When all eleven are filled, clicks do nothing, so a box must be cleared
    ''' before it can be replaced.
    ''' </summary>
    Private Sub GridViewSeekacccode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekacccode.Click
        If GridViewSeekacccode.RowCount > 0 Then
            If Trim(TxtSaletaxacc.Text) = "" Then
                TxtSaletaxacc.Text = GridViewSeekacccode.GetFocusedRowCellValue("Acccode")
                Exit Sub
            End If
            If Trim(TxtBuytaxacc.Text) = "" Then
                TxtBuytaxacc.Text = GridViewSeekacccode.GetFocusedRowCellValue("Acccode")
                Exit Sub
            End If
            If Trim(TxtSaleacc.Text) = "" Then
                TxtSaleacc.Text = GridViewSeekacccode.GetFocusedRowCellValue("Acccode")
                Exit Sub
            End If
            If Trim(TxtBuyacc.Text) = "" Then
                TxtBuyacc.Text = GridViewSeekacccode.GetFocusedRowCellValue("Acccode")
                Exit Sub
            End If
            If Trim(TxtCashacc.Text) = "" Then
                TxtCashacc.Text = GridViewSeekacccode.GetFocusedRowCellValue("Acccode")
                Exit Sub
            End If
            If Trim(TxtPurchasediscountacc.Text) = "" Then
                TxtPurchasediscountacc.Text = GridViewSeekacccode.GetFocusedRowCellValue("Acccode")
                Exit Sub
            End If
            If Trim(TxtSalediscountacc.Text) = "" Then
                TxtSalediscountacc.Text = GridViewSeekacccode.GetFocusedRowCellValue("Acccode")
                Exit Sub
            End If
            If Trim(TxtSalereturnacc.Text) = "" Then
                TxtSalereturnacc.Text = GridViewSeekacccode.GetFocusedRowCellValue("Acccode")
                Exit Sub
            End If
            If Trim(TxtPurchasereturnacc.Text) = "" Then
                TxtPurchasereturnacc.Text = GridViewSeekacccode.GetFocusedRowCellValue("Acccode")
                Exit Sub
            End If
            If Trim(TxtArholdtaxacc.Text) = "" Then
                TxtArholdtaxacc.Text = GridViewSeekacccode.GetFocusedRowCellValue("Acccode")
                Exit Sub
            End If
            If Trim(TxtApholdtaxacc.Text) = "" Then
                TxtApholdtaxacc.Text = GridViewSeekacccode.GetFocusedRowCellValue("Acccode")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the search text is cleared; the grid keeps its last results until the next search.
    ''' </summary>
    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekacccode.Text = ""
    End Sub
    ''' <summary>
    ''' Same flow as the other seek buttons, with selector "1", filling TxtArholdtaxacc. It always
    ''' uses the stored screen point, whatever the layout size.
    ''' </summary>
    Private Sub BtnSeekAcccode10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAcccode10.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        myFormParameterStrB = "1"
        Dim myform As Frm_seekaccsubcode = New Frm_seekaccsubcode
        myform.Location = New Point(myScreenX, myScreenY)
        myform.ShowDialog(Me)
        myform.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtArholdtaxacc.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same flow, with selector "2", filling TxtApholdtaxacc. Like BtnSeekAcccode10, it always
    ''' places the dialog at the stored screen point.
    ''' </summary>
    Private Sub BtnSeekAcccode11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAcccode11.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        myFormParameterStrB = "2"
        Dim myform As Frm_seekaccsubcode = New Frm_seekaccsubcode
        myform.Location = New Point(myScreenX, myScreenY)
        myform.ShowDialog(Me)
        myform.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtApholdtaxacc.Text = myFormParameterStrA
        End If
    End Sub

End Class
