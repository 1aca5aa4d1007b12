Imports MySql.Data.MySqlClient

''' <summary>
''' Picker for free-goods promotions (Promotionhead rows whose Protype starts with "F"). A double-click
''' or OK returns Promotioncode in myFormParameterStrA and Promotiondes in myFormParameterStrB.
''' </summary>
Public Class Frm_seekpromotionfree
    ''' <summary>
    ''' Prefix for the warning shown when a search fails. SetLanguage replaces it with the MSG,ERR
    ''' line of the language file.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ' The first letter of Protype that the picker lists; Frm_seekpromotionreduce sets "R".
    Protected mProtype As String = "F"

    ''' <summary>
    ''' Both return slots are emptied on opening, so the caller sees an empty string unless OKData
    ''' fills them. The list is loaded at once only when mySeekauto is "Y".
    ''' </summary>
    Private Sub Frm_seekpromotionfree_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        TxtSeek.Text = ""
        If mySeekauto = "Y" Then
            Call SeekData()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same comma-separated Language\&lt;form name&gt;.ns format as the other seek
    ''' dialogs, but TST and TSP lines are not handled here. Frm_seekpromotionreduce sets its own
    ''' Name in its constructor, before Load, so it reads its own file.
    ''' </summary>
    Public Sub SetLanguage()
        Dim oRead As System.IO.StreamReader
        Dim LineOfText As String
        Dim objType As String
        Dim aryList() As String
        Dim mLanguageFileName As String

        mLanguageFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mLanguageFileName) Then
            Exit Sub
        End If
        ' The Finally disposes the reader even if applying a line throws; the exception still goes
        ' on up to Load.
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
                If objType = "MSG" Then
                    If aryList(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(aryList(1), aryList)
                    End If
                End If
                LineOfText = oRead.ReadLine
                ' Reading stops at end of file, since Trim of Nothing is empty, or at the first
                ' blank line.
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
    ''' Lists the promotions whose code or description contains the search text.
    ''' </summary>
    Private Sub SeekData()
        Dim Strsql As String
        Dim mydataset As DataSet
        ' Default named placeholders for SqlClient and MySQL. For OleDb, both are switched to "?"
        ' below.
        Dim mParamCode As String = "@Seekcode"
        Dim mParamDes As String = "@Seekdes"

        Cursor.Current = Cursors.WaitCursor
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                mParamCode = "?"
                mParamDes = "?"
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Strsql = "Select Promotioncode,Promotiondes,Probeginday,Proendday,Promotionexp,Protype From Promotionhead "
        ' Only the type letter is written into the SQL text; the search text goes in through
        ' parameters. With mProtype "F", the filter Protype Like 'F%' keeps types that begin with
        ' F. The parentheses matter: without them And binds tighter, and description matches of
        ' any type would be listed.
        Strsql = Strsql & "Where Protype Like '" & mProtype & "%' And (Promotioncode Like " & mParamCode & " Or Promotiondes Like " & mParamDes & ") "
        Strsql = Strsql & "Order By Promotioncode"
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
            ' Added in the order the placeholders appear, code first and then description. OleDb
            ' needs this order because it fills "?" by position.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seekcode", "%" & TxtSeek.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seekdes", "%" & TxtSeek.Text & "%")

            mydataset = New DataSet
            myAdapter.Fill(mydataset, "Promotionhead")
            GridControl.DataSource = mydataset.Tables("Promotionhead")
            ' Focuses the first row, so pressing OK right after a search returns the top
            ' promotion.
            Me.GridView.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Copies the focused row's code and description into the two return slots and closes. With no
    ''' rows, the slots stay empty from load and the form still closes.
    ''' </summary>
    Private Sub OKData()
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Promotioncode").ToString()
            myFormParameterStrB = GridView.GetFocusedRowCellValue("Promotiondes").ToString()
        End If
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Call SeekData()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        Call OKData()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Call OKData()
    End Sub

    ''' <summary>
    ''' Clearing both slots makes a cancelled pick read as "nothing chosen".
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        Me.Close()
    End Sub

    Private Sub Frm_seekpromotionfree_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim MyFrm As Frm_language

        ' Enter runs the search only while the search box has focus. Elsewhere it falls through
        ' the checks below and does nothing.
        If e.KeyCode = Keys.Enter And TxtSeek.Focused Then
            Call SeekData()
            Exit Sub
        End If
        If e.KeyCode = Keys.F7 Then
            Call SeekData()
        End If
        ' F9 and Escape act like BtnExit: both slots are emptied before closing.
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
            ' Frm_language gets this form's name through myFormParameterStrA, and the slot is
            ' emptied once it closes. With myVersion "SS", Ctrl+L does nothing.
            myFormParameterStrA = Me.Name
            MyFrm = New Frm_language()
            If myFormSize = "ORG" Then MyFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then MyFrm.StartPosition = FormStartPosition.CenterScreen
            MyFrm.ShowDialog()
            MyFrm.Dispose()
            myFormParameterStrA = ""
            Exit Sub
        End If
    End Sub

End Class
