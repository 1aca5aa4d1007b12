' Maintains branch records through a form that lists every Branchcode row in a grid and edits one
' branch at a time, picked from a combo of branch numbers "00" to "99". Picking a number, from the
' combo or by clicking the grid, runs SeekData, which loads that branch into the text boxes;
' BtnAdd then inserts or updates it, and BtnDelete removes it. A new branch other than "00" also
' gets seeded company, docno and usercode rows, and deleting a branch removes those rows in the
' same transaction. The connection, command, transaction, adapter and reader are shared objects
' (myConn, myCmd, myTr, myAdapter, mySqldr) that each method rebuilds for the provider chosen by
' myDatabasetype. BtnSet copies the chosen branch into the global current-branch values and closes
' the form.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports MySql.Data.MySqlClient
Imports MySql.Data

Public Class Frm_branchcode

    ''' <summary>
    ''' Default prefix for every error box in this form; the exception message is appended to it.
    ''' SetLanguage replaces it when the language file has a MSG line whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "


    'LOAD PAGE
    Private Sub Frm_branchcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()

        ' Must run before the combo is selected below, because ShowAllData is what fills the combo
        ' with its 100 items.
        ShowAllData()

        ' Items are "00" to "99" in order, so a branch number converts straight to its index ("05"
        ' gives 5). Changing the index raises SelectedIndexChanged, which runs SeekData for that
        ' branch.
        ComboBranchNo.SelectedIndex = myBranchNo
        ' The fields are then set from the global current-branch values, overriding whatever
        ' SeekData loaded for the same branch.
        TxtLocationcode.Text = myBranchNo

        TxtBranchname.Text = myBranchName

        If myRunsametaxdoc = "Y" Then
            CheckBoxRunsametaxdoc.Checked = True
        Else
            CheckBoxRunsametaxdoc.Checked = False
        End If

        TxtCurrbranchNo.Text = myBranchNo & " " & myBranchName

    End Sub
    ' SET LANGUAGE
    Private Sub SetLanguage()

        Dim mFileName As String
        Dim mSr As StreamReader
        Dim mStrLine As String
        Dim mItem() As String
        Dim mElement As String

        ' For this form the path is the Language folder under the startup folder plus
        ' "Frm_branchcode.ns". Without that file, the form keeps its designer texts and the
        ' default mErrorMsg.
        mFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If Not File.Exists(mFileName) Then
            Exit Sub
        End If

        mSr = File.OpenText(mFileName)
        Using (mSr)
            mStrLine = mSr.ReadLine()

            While Not (mStrLine Is Nothing)

                ' Each line is comma-separated, and its first field is a tag that picks which
                ' helper applies the rest of the line. Lines with a tag not listed below are
                ' skipped.
                mItem = Split(mStrLine, ",")
                mElement = Trim(mItem(0))

                If mElement = "LAB" Or mElement = "BTN" Or mElement = "CHB" Or mElement = "TOT" Or mElement = "GRB" Or mElement = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mItem)
                End If
                If mElement = "RBT" Then
                    ShowLangRadio(Me, TabControl, mItem)
                End If
                If mElement = "CMB" Then
                    ShowLangCombo(Me, TabControl, mItem)
                End If
                If mElement = "FRM" Then
                    ShowLangForm(Me, mItem)
                End If
                If mElement = "TST" Or mElement = "TSP" Then
                    ShowLangToolStrip(Me, mItem)
                End If
                If mElement = "GRD" Then
                    ShowLangGrid(Me, GridView, mItem)
                End If
                If mElement = "MSG" Then
                    If mItem(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mItem(1), mItem)
                    End If
                End If

                mStrLine = mSr.ReadLine()
                ' Reading stops at the first blank line as well as at end of file. At the end
                ' ReadLine returns Nothing, which Trim turns into an empty string, so both cases
                ' leave the loop here.
                If Trim(mStrLine).Length = 0 Then
                    Exit While
                End If
            End While
            mSr.Close()
        End Using

    End Sub
    Private Sub ClearText()
        ' Setting -1 raises SelectedIndexChanged, so SeekData runs once with empty text. It finds
        ' no row, and then the lines below clear the fields anyway.
        ComboBranchNo.SelectedIndex = -1
        TxtBranchname.Text = ""
        TxtLocationcode.Text = ""
        CheckBoxRunsametaxdoc.Checked = False
    End Sub
    ' SHOW DATA
    Private Sub ShowAllData()
        Dim mDs As DataSet
        Dim mStrCmd, mBranchNo As String
        Dim i As Integer
        Dim mErr As Exception

        ' myDatabasetype 0=Access , 1=SQL , 2=MySql
        Select myDatabasetype
            Case 0 ' Access
                ' myConn is replaced by a fresh connection of the matching provider on every call.
                ' A myDatabasetype outside 0 to 2 leaves whatever connection myConn held before.
                myConn = New OleDb.OleDbConnection
            Case 1 ' SQL
                myConn = New SqlConnection
            Case 2 ' MySql
                myConn = New MySqlConnection
        End Select
        mStrCmd = ""
        mStrCmd = "Select * From Branchcode Order By BranchNo"
        Try
            With myConn
                ' The connection string can only be changed on a closed connection, so an open one
                ' is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
                ' myDatabasetype 0=Access , 1=SQL , 2=MySql
                Select myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mStrCmd, myConn)
                    Case 1 ' SQL
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mStrCmd, myConn)
                    Case 2 ' MySql
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mStrCmd, myConn)
                End Select
                mDs = New DataSet
                ' The table name given to Fill must match the one read back on the next line for
                ' binding the grid.
                myAdapter.Fill(mDs, "Branchcode")
                GridControl.DataSource = mDs.Tables("Branchcode")
                myConn.Close()

                ' The combo is rebuilt only after a successful load, because an exception skips
                ' straight to the Catch. Single digits get a leading zero (i = 7 gives "07"), so
                ' item i always reads as the two-digit form of i. Other code relies on that match
                ' between index and number.
                mBranchNo = ""
                ComboBranchNo.Items.Clear()
                For i = 0 To 99
                    mBranchNo = i
                    If Trim(mBranchNo).Length = 1 Then
                        mBranchNo = "0" & mBranchNo
                    End If
                    ComboBranchNo.Items.Add(mBranchNo)
                Next
            End With
        Catch mErr
            ' The shared connection is closed here because a failed Fill would otherwise leave it
            ' open.
            MessageBox.Show(mErrorMsg & mErr.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
    Private Sub ComboBranchNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBranchNo.SelectedIndexChanged
        SeekData(ComboBranchNo.Text)
    End Sub
    Private Sub SeekData(ByVal mBranchNo)
        Dim mStrCmd As String
        Dim mErr As Exception

        ' myDatabasetype 0=Access , 1=SQL , 2=MySql
        Select myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDbCommand
            Case 1 ' SQL
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 ' MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mStrCmd = ""
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
                mStrCmd = "Select * From Branchcode Where BranchNo = '" & mBranchNo & "'"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myConn


                    mySqldr = .ExecuteReader
                End With
                ' Read moves to the first row, if there is one. HasRows then tells whether the
                ' branch exists, so only the first matching row is shown.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' "05" converts to index 5, which is the item already selected when this is
                    ' called from the combo.
                    ComboBranchNo.SelectedIndex = mBranchNo
                    TxtBranchname.Text = mySqldr.Item("Branchname")
                    TxtLocationcode.Text = mBranchNo
                    ' Only a stored "Y" checks the box; any other value leaves it unchecked.
                    If mySqldr.Item("Runsametaxdoc") = "Y" Then
                        CheckBoxRunsametaxdoc.Checked = True
                    Else
                        CheckBoxRunsametaxdoc.Checked = False
                    End If
                Else
                    ' An unknown number prepares entry of a new branch: the name is blank, and the
                    ' location code defaults to the branch number.
                    TxtBranchname.Text = ""
                    TxtLocationcode.Text = ComboBranchNo.Text
                    CheckBoxRunsametaxdoc.Checked = False
                End If
                mySqldr.Close()
                myConn.Close()
            End With
        Catch mErr
            MessageBox.Show(mErrorMsg & mErr.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Saves the selected branch. It inserts when no Branchcode row has this number and updates
    ''' otherwise, all inside one transaction on one connection.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim mStrCmd, mComName, mLocationdes As String
        Dim mFoundData As Boolean
        Dim mErr As Exception
        Dim mCmdLa, mCmdLo, mCmdDo, mCmdUs As Object

        If Trim(ComboBranchNo.Text).Length = 0 Then
            Exit Sub
        End If

        ' The name reads in reverse: True means no row was found, so an insert is needed, and
        ' False means the branch exists and is updated.
        mFoundData = True
        ' myDatabasetype 0=Access , 1=SQL , 2=MySql
        Select myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDbCommand
            Case 1 ' SQL
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 ' MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mStrCmd = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
                ' Every statement below is bound to this transaction, so a failure partway through
                ' rolls back all rows written by this click.
                myTr = .BeginTransaction(IsolationLevel.ReadCommitted)
                mStrCmd = "Select * From  Branchcode  Where BranchNo='" & ComboBranchNo.Text & "'"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mFoundData = False
                End If
                mySqldr.Close()
                If mFoundData = True Then
                    mStrCmd = "Insert Into Branchcode (BranchNo,Branchname,Locationcode,Runsametaxdoc) "
                    mStrCmd = mStrCmd & "Values ('" & ComboBranchNo.Text & "',"
                    mStrCmd = mStrCmd & "@Branchname,"
                    mStrCmd = mStrCmd & "'" & ComboBranchNo.Text & "',"
                    ' Only branch "00" takes Runsametaxdoc from the checkbox and stores it in the
                    ' global value. Every other new branch copies the current global value, so new
                    ' branches follow branch "00".
                    If ComboBranchNo.Text = "00" Then
                        If CheckBoxRunsametaxdoc.Checked = True Then
                            mStrCmd = mStrCmd & "'Y')"
                            myRunsametaxdoc = "Y"
                        Else
                            mStrCmd = mStrCmd & "'N')"
                            myRunsametaxdoc = "N"
                        End If
                    Else
                        mStrCmd = mStrCmd & "'" & myRunsametaxdoc & "')"
                    End If

                    ' INSERT BRANCH
                    mCmdLa = myCmd
                    ' mCmdLa, mCmdLo, mCmdDo and mCmdUs all refer to the same command object.
                    ' Parameters are cleared before and after each use so that no statement
                    ' carries another's parameter.
                    With mCmdLa
                        .CommandType = CommandType.Text
                        .CommandText = mStrCmd
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Branchname", TxtBranchname.Text)
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                    ' INSERT LOCATIONCODE
                    mStrCmd = "Insert Into Locationcode (Locationcode,Locationdes) "
                    mStrCmd = mStrCmd & "Values ('" & ComboBranchNo.Text & "',@Locationdes)"
                    ' The warehouse description is the branch name with a language-dependent
                    ' prefix: the Thai prefix when myLanguage is "TH", and "Store " otherwise.
                    If myLanguage = "TH" Then
                        mLocationdes = "คลัง" & TxtBranchname.Text
                    Else
                        mLocationdes = "Store " & TxtBranchname.Text
                    End If

                    mCmdLo = myCmd
                    With mCmdLo
                        .CommandType = CommandType.Text
                        .CommandText = mStrCmd
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Locationdes", mLocationdes)
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With

                    ' INSERT COMPANY
                    If ComboBranchNo.Text <> "00" Then
                        ' The company code is "000" followed by the branch number, so branch "05"
                        ' gets "00005".
                        mComName = "000" & Trim(ComboBranchNo.Text)
                        ' Apart from the company code and the trailing branch number, every column
                        ' of the seeded company row is a fixed default that the user edits later.
                        mStrCmd = " INSERT INTO company VALUES ('Example Trading Co.','','" & mComName & "','1 Example Road', 'Example District 10000', '000-000000', '000-000001', "
                        mStrCmd = mStrCmd & " 'info@company.example', 'http://www.company.example', '0000000000000', 'XX.0000', '1', '7.00', 'Y', '5', 'Y', 'Y', '15.00', '1', 'Y', 'A', '1', 'Y', "
                        mStrCmd = mStrCmd & " ' ', ' ', ' ', ' ', ' ', ' ', ' ', '2', ' ', ' ', '+++++ ขอบคุณที่ใช้บริการ +++++', 'Y', 'N', 'N', '2019-01-01 00:00:00', 'A', '2019-12-31 00:00:00','0',1,1,'" & Trim(ComboBranchNo.Text) & "','',4,6)"
                        mCmdDo = myCmd
                        With mCmdDo
                            .CommandType = CommandType.Text
                            .CommandText = mStrCmd
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                        ' INSERT DOCNO
                        mStrCmd = " INSERT INTO docno VALUES ('AR', '0.00', 'AP', '0.00', 'ST', '0.00', 'PR', '0.00', 'PC', '0.00', 'DP', '0.00', 'DR', '0.00', 'PO', '0.00',"
                        mStrCmd = mStrCmd & " 'RE', '0.00', 'PS', '0.00', 'SA', '0.00', 'TX', '0.00', 'BX', '0.00', 'RR', '0.00', 'RP', '0.00', 'CR', '0.00', 'CP', '0.00', 'IR', '0.00',"
                        mStrCmd = mStrCmd & " 'IP', '0.00', 'RO', '0.00', 'OP', '0.00', 'TR', '0.00', 'SE', '0.00', 'IV', '0.00', 'BS', '0.00', 'UC', '1', 'HT','0.00','" & Trim(ComboBranchNo.Text) & "')"
                        ' The docno row pairs each document-type code with a starting value and
                        ' ends with the branch number. This is the column that BtnDelete matches
                        ' when it removes the row.
                        mCmdDo = myCmd
                        With mCmdDo
                            .CommandType = CommandType.Text
                            .CommandText = mStrCmd
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                        ' INSERT USERCODE ADMIN
                        mComName = "UC" & Trim(ComboBranchNo.Text) & "-00001"
                        ' The seeded admin user code is "UC", the branch number and "-00001";
                        ' branch "05" gives "UC05-00001".
                        mStrCmd = "INSERT INTO Usercode VALUES ('" & mComName & "', '', 'Admin', '', '', '', '', '', '', '', '', '', null, 'Y', '<<<<','" & Trim(ComboBranchNo.Text) & "')"
                        mCmdUs = myCmd
                        With mCmdUs
                            .CommandType = CommandType.Text
                            .CommandText = mStrCmd
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' Commits the branch, location, company, docno and usercode inserts together.
                    myTr.Commit()
                    myConn.Close()
                End If

                ' The branch already exists, so only names and descriptions are updated; its
                ' company, docno and usercode rows are left unchanged.
                If mFoundData = False Then
                    mStrCmd = "Update Branchcode Set Branchname = @Branchname "
                    mStrCmd = mStrCmd & "Where BranchNo = '" & ComboBranchNo.Text & "' "

                    ' UPDATE BRANCH
                    mCmdLa = myCmd
                    With mCmdLa
                        .CommandType = CommandType.Text
                        .CommandText = mStrCmd
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Branchname", TxtBranchname.Text)
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With

                    If ComboBranchNo.Text = "00" Then

                        ' This statement has no WHERE clause, so saving branch "00" writes its
                        ' checkbox value into Runsametaxdoc on every Branchcode row.
                        mStrCmd = "Update Branchcode Set "
                        If CheckBoxRunsametaxdoc.Checked = True Then
                            mStrCmd = mStrCmd & "Runsametaxdoc = 'Y' "
                        Else
                            mStrCmd = mStrCmd & "Runsametaxdoc = 'N' "
                        End If
                        ' UPDATE BRANCH
                        mCmdLa = myCmd
                        With mCmdLa
                            .CommandType = CommandType.Text
                            .CommandText = mStrCmd
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' UPDATE LOCATIONCODE
                    mStrCmd = "Update Locationcode "
                    mStrCmd = mStrCmd & "Set Locationdes = @Locationdes "

                    If myLanguage = "TH" Then
                        mLocationdes = "คลัง" & TxtBranchname.Text
                    Else
                        mLocationdes = "Store " & TxtBranchname.Text
                    End If

                    ' The location row shares its key with the branch number, which is how the
                    ' insert above created it.
                    mStrCmd = mStrCmd & "Where Locationcode = '" & ComboBranchNo.Text & "' "

                    mCmdLo = myCmd
                    With mCmdLo
                        .CommandType = CommandType.Text
                        .CommandText = mStrCmd
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Locationdes", mLocationdes)
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With

                    myTr.Commit()
                    myConn.Close()

                End If

                ' ShowAllData assigns a new connection to myConn, so the Finally below closes that
                ' one, which is already closed by then.
                ShowAllData()

                ClearText()
            End With
        Catch mErr
            MessageBox.Show(mErrorMsg & mErr.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' Rollback has its own Try so that an error from it cannot replace the message
                ' already shown.
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try

    End Sub
    Private Sub GridView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.Click
        If GridView.RowCount > 0 Then
            ' The grid cell holds a number such as "12", which converts to index 12. That item is
            ' "12", and selecting it runs SeekData.
            ComboBranchNo.SelectedIndex = GridView.GetFocusedRowCellValue("BranchNo")
        End If
    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Dim mStrCmd As String
        Dim mErr As Exception
        Dim mCmdLa, mCmdLo, mCmdCo, mCmdDo, mCmdUs As Object

        If Trim(ComboBranchNo.Text).Length = 0 Then
            Exit Sub
        End If

        ' Branch "00" can never be deleted from this form.
        If ComboBranchNo.Text = "00" Then
            Exit Sub
        End If
        ' myDatabasetype 0=Access , 1=SQL , 2=MySql
        Select myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDbCommand
            Case 1 ' SQL
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 ' MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mStrCmd = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
                ' All five deletes share this transaction, so the branch either disappears from
                ' all five tables or, after an error, from none.
                myTr = .BeginTransaction(IsolationLevel.ReadCommitted)
                ' Delete Branchcode
                mStrCmd = "Delete From Branchcode "
                mStrCmd = mStrCmd & "Where BranchNo = '" & ComboBranchNo.Text & "' "
                mCmdLa = myCmd
                With mCmdLa
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                ' Delete Locationcode
                mStrCmd = "Delete From Locationcode "
                mStrCmd = mStrCmd & "Where Locationcode = '" & ComboBranchNo.Text & "' "
                mCmdLo = myCmd
                With mCmdLo
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                ' Delete Company 
                mStrCmd = " Delete From Company  "
                mStrCmd = mStrCmd & "Where BranchNo='" & Trim(ComboBranchNo.Text) & "' "
                mCmdCo = myCmd
                With mCmdCo
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                ' Delete DocNo
                mStrCmd = " Delete From Docno  "
                mStrCmd = mStrCmd & "Where BranchNo='" & Trim(ComboBranchNo.Text) & "' "
                mCmdDo = myCmd
                With mCmdDo
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                ' Removes every user row of the branch, including the admin user seeded when the
                ' branch was added.
                mStrCmd = " Delete From Usercode  "
                mStrCmd = mStrCmd & "Where BranchNo='" & Trim(ComboBranchNo.Text) & "' "

                mCmdUs = myCmd
                With mCmdUs
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                myTr.Commit()
                myConn.Close()

                ShowAllData()

                ClearText()

            End With
        Catch mErr
            MessageBox.Show(mErrorMsg & mErr.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click

        If Trim(ComboBranchNo.Text).Length = 0 Then
            Exit Sub
        End If

        ' These global values define the current branch for the rest of the program. The combo
        ' text is used as the location code, matching how BtnAdd keys the Locationcode row.
        myBranchNo = ComboBranchNo.Text
        myBranchName = TxtBranchname.Text
        myLocationcode = TxtLocationcode.Text

        If CheckBoxRunsametaxdoc.Checked = True Then
            myRunsametaxdoc = "Y"
        Else
            myRunsametaxdoc = "N"
        End If
        ' Called only after all four globals above hold the new branch values.
        CreateProgramOption()
        ' The main window title is updated to the same branch, for example "SolveBex.NET [ 05 :
        ' Main ]".
        TxtCurrbranchNo.Text = myBranchNo & " " & myBranchName
        Frm_main.Text = "SolveBex.NET [ " & myBranchNo & " : " & myBranchName & " ]"

        ClearText()

        ' The main form's TimerClose gets a 2000 ms interval and is started just before this form
        ' closes.
        Frm_main.TimerClose.Interval = 2000
        Frm_main.TimerClose.Enabled = True

        Me.Close()
    End Sub

End Class
