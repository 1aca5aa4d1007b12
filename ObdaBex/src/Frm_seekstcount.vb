''' <summary>
''' Lets the user pick a counting unit for one stock code from its Stcodecount rows, checks that the
''' pick would not push stock below zero unless negative stock is allowed, and hands the pick back
''' through myFormParameterStrA to D. Load clears those four values, applies the language file, then
''' fills the grid with the code in LabelStcode, so that label must be set before the form loads.
''' Double-click or OK runs CheckQuan unless LabelStminus is "Y", then OKData writes the focused
''' row's Stitem, Usecount, Stcut and price and closes. Each database method replaces the shared
''' myConn for myDatabasetype 0 (OleDb), 1 (SQL Server) or 2 (MySQL).
''' </summary>
Public Class Frm_seekstcount

    ' Set Error And Warning
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Shown by CheckQuan when the pick would leave stock below zero; an MSG,WAN line can replace
    ''' it.
    ''' </summary>
    Private mWarningMsg As String = "สินค้าไม่สามารถติดลบได้ โปรดตรวจสอบ ! "

    Private Sub Frm_seekstcount_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Cleared first so that closing without a pick leaves no stale result from an earlier use.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        myFormParameterStrC = ""
        myFormParameterStrD = ""
        'Set Language
        SetLanguage()
        ' Define Database 
        Select Case myDatabasetype
            Case 0
                ' myConn is shared by the methods and replaced here with a new object of the
                ' provider's type.
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mySql As String = ""
        Dim myParamStcode As String = "@Stcode"
        ' OleDb takes positional ? placeholders and the others take named ones; the name is still
        ' passed to AddWithValue.
        If myDatabasetype = 0 Then myParamStcode = "?"
        'Get Data
        mySql = "Select * From Stcodecount  Where Stcode=" & myParamStcode & " Order By Stitem "
        Dim mySet As DataSet
        Try
            With myConn
                ' ConnectionString can't be changed on an open connection, so any open one is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    ' Each provider gets its own adapter and command type, but all bind the same
                    ' stock code from LabelStcode.
                    myAdapter.SelectCommand.Parameters.AddWithValue(myParamStcode, LabelStcode.Text)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue(myParamStcode, LabelStcode.Text)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue(myParamStcode, LabelStcode.Text)
            End Select
            mySet = New DataSet
            ' Rows come ordered by Stitem; a code with no rows gives an empty grid rather than an
            ' error.
            myAdapter.Fill(mySet, "Stcodecount")
            GridControl.DataSource = mySet.Tables("Stcodecount")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try

    End Sub

    Private Sub SetLanguage()
        Dim myFile As String
        Dim myLine, myPart() As String, myChkCode As String
        ' The file carries the POS form's name, the same name passed to Frm_language on Ctrl+L; if
        ' it is missing, the default texts stay.
        myFile = Application.StartupPath & "\Language\" & "Frm_posseekstcount.ns"
        If Not IO.File.Exists(myFile) Then
        Else
            Using myRead As IO.StreamReader = IO.File.OpenText(myFile)
                myLine = myRead.ReadLine()
                Do Until myLine Is Nothing
                    ' Lines are comma-separated: a type code, a control or message key, then text
                    ' columns, of which 3, 4 and 5 hold the TH, EN and OT text for LbStcode.
                    myPart = Split(myLine, ",")
                    myChkCode = Trim(myPart(0))
                    If myChkCode = "LAB" Then
                        If Trim(myPart(1)) = "LbStcode" Then
                            If myLanguage = "TH" Then
                                LbStcode.Text = Trim(myPart(3))
                            End If
                            If myLanguage = "EN" Then
                                LbStcode.Text = Trim(myPart(4))
                            End If
                            If myLanguage = "OT" Then
                                LbStcode.Text = Trim(myPart(5))
                            End If
                        End If
                    End If
                    ' LAB lines for LbStcode reach this call too, after being set directly above.
                    If myChkCode = "LAB" Or myChkCode = "BTN" Or myChkCode = "CHB" Or myChkCode = "TOT" Or myChkCode = "GRB" Or myChkCode = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, myPart)
                    End If
                    If myChkCode = "RBT" Then
                        ShowLangRadio(Me, TabControl, myPart)
                    End If
                    If myChkCode = "CMB" Then
                        ShowLangCombo(Me, TabControl, myPart)
                    End If
                    If myChkCode = "FRM" Then
                        ShowLangForm(Me, myPart)
                    End If
                    If myChkCode = "TST" Or myChkCode = "TSP" Then
                        ShowLangToolStrip(Me, myPart)
                    End If
                    If myChkCode = "GRD" Then
                        ShowLangGrid(Me, GridView, myPart)
                    End If
                    If myChkCode = "MSG" Then
                        ' Only the ERR and WAN keys are used; other MSG lines change nothing.
                        If myPart(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(myPart(1), myPart)
                        End If
                        If myPart(1) = "WAN" Then
                            mWarningMsg = ShowLangMSG(myPart(1), myPart)
                        End If
                    End If
                    myLine = myRead.ReadLine()
                    ' Reading stops at the first blank line and at end of file, since Trim of
                    ' Nothing gives an empty string.
                    If Trim(myLine).Length = 0 Then Exit Do
                Loop
                myRead.Close()
            End Using
        End If
    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        ' Exit acts as a cancel: all four results are emptied before closing.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        myFormParameterStrC = ""
        myFormParameterStrD = ""
        Me.Close()
    End Sub

    Private Sub BtnUp_Click(sender As System.Object, e As System.EventArgs) Handles BtnUp.Click
        GridView.MovePrev()
    End Sub

    Private Sub BtnDown_Click(sender As System.Object, e As System.EventArgs) Handles BtnDown.Click
        GridView.MoveNext()
    End Sub

    Private Sub GridView_DoubleClick(sender As Object, e As System.EventArgs) Handles GridView.DoubleClick
        ' "Y" lets stock go negative, so the check is skipped; otherwise OKData runs only if
        ' CheckQuan passes.
        If LabelStminus.Text = "Y" Then
            OKData()
        Else
            If CheckQuan() = True Then
                OKData()
            End If
        End If
    End Sub

    Private Sub BtnOk_Click(sender As System.Object, e As System.EventArgs) Handles BtnOK.Click
        ' Same rule as the double-click, so both ways of choosing behave alike.
        If LabelStminus.Text = "Y" Then
            OKData()
        Else
            If CheckQuan() = True Then
                OKData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when stock at LabelLocationcode, after swapping the old unit's quantity for the
    ''' focused row's, stays at or above zero; otherwise it shows a message and returns False,
    ''' including on any database or conversion error.
    ''' </summary>
    Private Function CheckQuan() As Boolean
        Dim mySql As String = ""
        Dim myReturn As Boolean = False
        ' Define Database 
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
        Dim myParamStcode As String = "@Stcode", myParamLocation As String = "@Locationcode"
        ' With OleDb both names become ?, so the values must be added in the order they appear in
        ' the SQL.
        If myDatabasetype = 0 Then
            myParamStcode = "?"
            myParamLocation = "?"
        End If
        Dim myQUan As Decimal = 0, myOldQuan As Decimal = 0, myStremian As Decimal = 0, myRemain As Decimal = 0
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' เช็คยอดสินค้าคงเหลือ
            mySql = "Select Sum(Stremain) As ChkStremain From Stcoderemain" & " Where Stcode =" & myParamStcode & " "
            mySql &= " And Locationcode =" & myParamLocation & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue(myParamStcode, LabelStcode.Text)
                .Parameters.AddWithValue(myParamLocation, LabelLocationcode.Text)
                mySqldr = .ExecuteReader
            End With
            ' SUM returns one row even with no matches, its value then null, which leaves the
            ' total at zero.
            mySqldr.Read()
            myStremian = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                    myStremian = CDec(mySqldr.Item("ChkStremain"))
                End If
            End If
            mySqldr.Close()
            ' เช็คยอดสินค้าคงคลัง
            mySql = "Select Sum(Instock-Outstock) As Remain From Stcard" & " Where Stcode =" & myParamStcode & " "
            mySql &= " And Locationcode =" & myParamLocation & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue(myParamStcode, LabelStcode.Text)
                .Parameters.AddWithValue(myParamLocation, LabelLocationcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            myRemain = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Remain")) Then
                    myRemain = CDec(mySqldr.Item("Remain"))
                End If
            End If
            mySqldr.Close()
            ' Worked example: LabelQuan 2, LabelOldStcut 1 and a focused Stcut of 12 give an old
            ' amount of 2 and a new amount of 24; with Stremain 10 and Remain 5, 10 + 5 - 24 + 2 =
            ' -7, so the warning shows and False is returned.
            myOldQuan = CDec(LabelQuan.Text) * CDec(LabelOldStcut.Text)
            myQUan = CDec(LabelQuan.Text) * GridView.GetFocusedRowCellValue("Stcut")
            ' The old amount is added back so that only the difference from the current unit
            ' counts against stock.
            If (myStremian + myRemain - myQUan + myOldQuan) < 0 Then
                myReturn = False
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                myReturn = True
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            myReturn = False
        Finally
            myConn.Close()
        End Try
        Return myReturn
    End Function

    Private Sub OKData()
        ' Picking the unit already held in LabelStitem is handled like Exit: the results are
        ' emptied so the caller sees no change.
        If CDec(LabelStitem.Text) = GridView.GetFocusedRowCellValue("Stitem") Then
            myFormParameterStrA = ""
            myFormParameterStrB = ""
            myFormParameterStrC = ""
            myFormParameterStrD = ""
            Me.Close()
            Exit Sub
        End If
        myFormParameterStrA = GridView.GetFocusedRowCellValue("Stitem")
        myFormParameterStrB = GridView.GetFocusedRowCellValue("Usecount")
        myFormParameterStrC = GridView.GetFocusedRowCellValue("Stcut")
        ' The price column follows LabelArpricetype, with L reading PriceA; any other type leaves
        ' myFormParameterStrD as cleared at load.
        If LabelArpricetype.Text = "A" Then
            myFormParameterStrD = GridView.GetFocusedRowCellValue("PriceA")
        End If
        If LabelArpricetype.Text = "B" Then
            myFormParameterStrD = GridView.GetFocusedRowCellValue("PriceB")
        End If
        If LabelArpricetype.Text = "C" Then
            myFormParameterStrD = GridView.GetFocusedRowCellValue("PriceC")
        End If
        If LabelArpricetype.Text = "D" Then
            myFormParameterStrD = GridView.GetFocusedRowCellValue("PriceD")
        End If
        If LabelArpricetype.Text = "E" Then
            myFormParameterStrD = GridView.GetFocusedRowCellValue("PriceE")
        End If
        If LabelArpricetype.Text = "L" Then
            myFormParameterStrD = GridView.GetFocusedRowCellValue("PriceA")
        End If
        Me.Close()
    End Sub

    Private Sub Frm_seekstcount_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+L opens the language editor unless myVersion is SS; the form name sits in
        ' myFormParameterStrA only while the editor is open.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = "Frm_posseekstcount"
                Dim myform As New Frm_language
                myform.Location = New System.Drawing.Point(129, 101)
                myform.ShowDialog()
                myform.Dispose()
                myFormParameterStrA = ""
            End If
        End If
    End Sub

End Class
