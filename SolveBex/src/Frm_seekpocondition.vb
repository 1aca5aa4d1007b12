' Builds a list of stock items whose Cuttype is 'Y'. For each one it works out the balance
' quantity and average cost from Stcard and Stcoderemain. In one mode it keeps only items below
' their minimum quantity. The items are shown in a grid with a Y/N select column, and on save the
' selected rows are copied into the shared myDataset, after which the form closes. Load calls
' ClearText, which calls SetTemp (empty grid with the Stcodemain columns) and SetStgroupcode
' (group combo); SeekData then fills the grid. Every method opens its own connection on the shared
' myConn/myCmd/myAdapter/mySqldr objects, chosen by myDatabasetype (0 OleDb, 1 SqlClient, 2
' MySql).
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Public Class Frm_seekpocondition
    ''' <summary>
    ''' Default prefix put before every exception message this form shows; SetLanguage replaces it
    ''' when the language file has an MSG,ERR line.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    ''' <summary>
    ''' Order matters: the language file must be applied before ClearText, because ClearText sets
    ''' ComboType.SelectedIndex to 0 and so needs the combo items that the language lines provide.
    ''' </summary>
    Private Sub Frm_seekpocondition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)

        '*** Set Language ***
        SetLanguage()

        ClearText()
        ' Clears the shared parameter string, which the Begin/End buttons and the Ctrl+L language
        ' form both use to pass values.
        myFormParameterStrA = ""
        '*** ตัดยอดอัตโนมัติทันที ***
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns from the startup folder, one comma-separated line per
    ''' entry. The first field is a tag that routes the line to the matching ShowLang helper. With
    ''' no file the method returns before touching anything, so designer texts and combo items stay.
    ''' </summary>
    Public Sub SetLanguage()
        Dim fileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If Not File.Exists(fileName) Then
            Exit Sub
        End If

        ' Once a file exists, the designer items of ComboType are dropped, so its items are
        ' whatever the CMB lines load.
        ComboType.Items.Clear()

        Using sr As StreamReader = File.OpenText(fileName)
            Dim s As String
            Dim v() As String
            Dim iStr As String
            s = sr.ReadLine()
            While Not s Is Nothing
                v = Split(s, ",")
                ' The tag is trimmed, so a line like " LAB,..." still routes; a tag not listed
                ' here is skipped silently.
                iStr = Trim(v(0))

                If iStr = "LAB" Or iStr = "BTN" Or iStr = "CHB" Or iStr = "TOT" Or iStr = "GRB" Or iStr = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, v)
                End If
                If iStr = "RBT" Then
                    ShowLangRadio(Me, TabControl, v)
                End If
                If iStr = "CMB" Then
                    ShowLangCombo(Me, TabControl, v)
                End If
                If iStr = "FRM" Then
                    ShowLangForm(Me, v)
                End If
                If iStr = "TST" Or iStr = "TSP" Then
                    ShowLangToolStrip(Me, v)
                End If
                If iStr = "GRD" Then
                    ShowLangGrid(Me, GridView, v)
                End If
                If iStr = "MSG" Then
                    ' Only MSG lines whose second field is ERR change the error prefix; other MSG
                    ' lines are ignored.
                    If v(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(v(1), v)
                    End If
                End If
                ' A blank line ends reading, so anything after the first empty line in the file is
                ' never applied. At end of file ReadLine gives Nothing, which VB's Trim turns into
                ' an empty string, so the same check ends the loop.
                s = sr.ReadLine()
                If Trim(s).Length = 0 Then
                    Exit While
                End If
            End While
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Form-wide shortcuts, received because KeyPreview is on (the grid turns it off while
    ''' focused). Enter and Down act as Tab, Up acts as Shift+Tab, F2 saves, F4 clears, F7 searches
    ''' and F9 closes.
    ''' </summary>
    Private Sub Frm_seekpocondition_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Savedata()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                Dim f As New Frm_language
                If myFormSize = "ORG" Then
                    f.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    f.StartPosition = FormStartPosition.CenterScreen
                End If
                f.ShowDialog()
                f.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter was already turned into a Tab in KeyDown; marking the character handled stops the
    ''' focused control from also acting on it.
    ''' </summary>
    Private Sub Frm_seekpocondition_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While the grid has focus the form's KeyDown is bypassed, so arrows and Enter work inside the
    ''' grid instead of being changed into Tab.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Restores form-level key handling once focus leaves the grid.
    ''' </summary>
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The grid's own copy of the function-key shortcuts, needed because KeyPreview is off while
    ''' the grid is focused. Down and Up send a Tab and a Shift+Tab in opposite orders around the
    ''' arrow key.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Savedata()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a quoted SQL literal: single quotes are doubled for every
    ''' provider, e.g. O'Neil becomes O''Neil. For MySQL (type 2) backslashes are doubled as well,
    ''' since MySQL reads a backslash in a literal as an escape, e.g. A\1 becomes A\\1.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        value = Replace(value, "'", "''")
        If myDatabasetype = 2 Then
            value = Replace(value, "\", "\\")
        End If
        Return value
    End Function

    ''' <summary>
    ''' Loads the candidate items in one query. It then runs two further queries per item: one for
    ''' the stock balance and cost, one for the Stcut ratio. The grid rows are built in memory from
    ''' these results, and each row starts checked or unchecked according to ChkAll.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mySql As String = ""
        Dim stdayprocess As Date
        Dim pcount As Integer
        Dim i As Integer
        Dim newrow As DataRow
        Dim newi As Integer

        Dim myInsumcosts As Decimal
        Dim myInstocks As Decimal
        Dim myOutstocks As Decimal
        Dim myBalancequan As Decimal
        Dim myStremains As Decimal
        Dim myCost As Decimal
        Dim StremainSubsumcosts As Decimal
        Dim SubmyInsumcosts As Decimal
        Dim Subn As Integer
        Dim myStcut As Decimal
        Dim mLocationcode As String

        Try
            If myConn.State = Data.ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()

            newi = 0
            stdayprocess = DateAdd(DateInterval.Day, 1, myStdayprocess)

            ' The aliases create placeholder columns that the loop below fills and the grid binds
            ' to. Stcut and Stitem copy Stdcost, Chkselect copies Stcode so it is a text column
            ' able to hold Y/N, and Cost, Sumcost and Remainquan are zero sums. The Group by lists
            ' every plain column so that those Sum expressions are valid.
            mySql = "Select Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Stgroupcode,Stcodemain.Locationmain,Stcodemain.Minquan,"
            mySql = mySql & " Stcodemain.Cuttype,Stcodemain.Costtype, Stcodemain.Stcount, Stcodemain.SNtype,Stcodemain.Stminus,"
            mySql = mySql & " Stcodemain.Buyacc,Stcodemain.Vatcalc,Stcodemain.Stdcost,Stcodemain.Stdcost As Stcut,"
            mySql = mySql & " Stcodemain.Stdcost As Stitem,Stcodemain.Stcode As Chkselect,"
            mySql = mySql & " Sum(Stcodemain.Stdcost*0) As Cost,Sum(Stcodemain.Stdcost*0) As Sumcost,"
            mySql = mySql & " Sum(Stcodemain.Stdcost*0) As Remainquan,Stcodemain.Minquan As Item "
            mySql = mySql & " From Stcodemain Where Stcode <>'' "

            ' Code filter: with both boxes filled, a Between range (e.g. A001 to A010); with only
            ' one box filled, an exact match on that code; with both empty, no code filter.
            If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                mySql = mySql & " And Stcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
            ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                mySql = mySql & " And Stcode ='" & SqlText(TxtMultiend.Text) & "' "
            ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                mySql = mySql & " And Stcode ='" & SqlText(TxtMultibegin.Text) & "' "
            End If
            ' Index 0 is the "ALL" entry added by SetStgroupcode, so only a real group adds a
            ' filter, using the code cut out of the "code = description" text.
            If ComboStgroupcode.SelectedIndex > 0 Then
                mySql = mySql & " And Stgroupcode ='" & SqlText(GetStgroupcode()) & "' "
            End If
            ' The first ComboType entry is the below-minimum mode. Items without a positive
            ' Minquan are excluded here, and the loop later keeps only those whose balance is
            ' under Minquan.
            If ComboType.SelectedIndex = 0 Then
                mySql = mySql & " And Minquan > 0 "
            End If
            mySql = mySql & " And Cuttype ='Y' "

            mySql = mySql & " Group by Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Stgroupcode,Stcodemain.Minquan,Stcodemain.Cuttype, "
            mySql = mySql & " Stcodemain.Costtype, Stcodemain.Stcount, Stcodemain.SNtype,Stcodemain.Stminus,"
            mySql = mySql & " Stcodemain.Buyacc,Stcodemain.Vatcalc,Stcodemain.Locationmain,Stcodemain.Stdcost "
            mySql = mySql & " Order by Stcode"

            '*** Select Cmd ***
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            Dim mydataset As New DataSet
            Dim mydataset1 As New DataSet

            ' Allows the candidate query up to 420 seconds.
            myAdapter.SelectCommand.CommandTimeout = 420
            ' The same query fills two datasets. mydataset1 supplies the source rows, and
            ' mydataset is emptied straight after so it keeps the same columns but receives only
            ' the rows built below.
            myAdapter.Fill(mydataset, "Stcodemain")
            myAdapter.Fill(mydataset1, "Stcodemain")

            mydataset.Clear()

            ProgressBar.Value = 0
            ProgressBar.Maximum = mydataset1.Tables("Stcodemain").Rows.Count

            For i = 0 To mydataset1.Tables("Stcodemain").Rows.Count - 1
                ' Every accumulator is reset per item, so an item with no Stcard rows or with null
                ' sums gets zeros instead of the previous item's figures.
                myStremains = 0 : myInstocks = 0 : myOutstocks = 0 : myBalancequan = 0
                SubmyInsumcosts = 0 : myInsumcosts = 0 : myCost = 0 : StremainSubsumcosts = 0 : myStcut = 0
                mLocationcode = ""

                '*** คำนวณยอดยกมา ***
                mySql = "Select Stcard.Stcode,Sum(Stcard.Insumcost) As Insumcosts, Sum(Stcard.Instock) As Instocks, "
                ' Per-item totals of Stcard receipts, issues and receipt cost, limited to the
                ' current location when myWorkBranch is "Y". Two correlated subqueries add the
                ' item's Stcoderemain quantity and cost, and these are not limited by location.
                ' Grouping on the single code gives at most one row.
                mySql = mySql & " Sum(Stcard.Outstock) AS Outstocks,(Select Sum(Stcoderemain.Stremain) From Stcoderemain Where Stcoderemain.Stcode = Stcard.Stcode) As Stremains, "
                mySql = mySql & " (Select Sum(Stcoderemain.Stremainsumcost) From Stcoderemain Where Stcoderemain.Stcode = Stcard.Stcode) As Stremainsumcosts"
                mySql = mySql & " FROM  Stcard "
                mySql = mySql & " Where Stcard.Stcode = '" & SqlText(CStr(mydataset1.Tables("Stcodemain").Rows(i)("Stcode"))) & "' "
                If myWorkBranch = "Y" Then
                    mySql = mySql & " And Stcard.Locationcode = '" & myLocationcode & "'"
                End If
                mySql = mySql & " Group by Stcard.Stcode"
                mySql = mySql & " order by Stcard.Stcode"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                ' If the item has no Stcard rows (for the location), no row comes back, so its
                ' Stcoderemain figures are not read either and everything stays zero.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Stremains")) Then
                        myStremains = mySqldr.Item("Stremains")
                    End If
                    If Not IsDBNull(mySqldr.Item("Instocks")) Then
                        myInstocks = mySqldr.Item("Instocks")
                    End If
                    If Not IsDBNull(mySqldr.Item("Outstocks")) Then
                        myOutstocks = mySqldr.Item("Outstocks")
                    End If
                    If Not IsDBNull(mySqldr.Item("Insumcosts")) Then
                        myInsumcosts = mySqldr.Item("Insumcosts")
                    End If
                    If Not IsDBNull(mySqldr.Item("Stremainsumcosts")) Then
                        StremainSubsumcosts = mySqldr.Item("Stremainsumcosts")
                    End If
                End If
                mySqldr.Close()

                ' Balance = opening remain + receipts − issues; e.g. remain 10, in 5, out 8 gives
                ' 7.
                myBalancequan = myStremains + myInstocks - myOutstocks
                ' Despite its name this holds a quantity, opening remain + receipts, used as the
                ' divisor of the average cost.
                SubmyInsumcosts = myInstocks + myStremains
                myInsumcosts = myInsumcosts + StremainSubsumcosts

                ' Weighted average cost: e.g. opening cost 1000 for 10 units plus receipt cost 500
                ' for 5 units gives 1500 / 15 = 100. When the quantity is zero or negative the
                ' cost stays 0 rather than dividing by zero.
                If SubmyInsumcosts > 0 Then
                    myCost = myInsumcosts / SubmyInsumcosts
                End If
                ' The cost type can override the average: type "1" takes the standard cost and
                ' type "3" forces zero; any other type keeps the average.
                If mydataset1.Tables("Stcodemain").Rows(i)("Costtype") = "1" Then
                    myCost = CDec(mydataset1.Tables("Stcodemain").Rows(i)("Stdcost")) 'STD
                ElseIf mydataset1.Tables("Stcodemain").Rows(i)("Costtype") = "3" Then
                    myCost = 0 ' In Pr NotCost
                End If

                '*** หาอัตราส่วนตัดสต็อก ***
                mySql = "Select Stcut From Stcodecount Where Stcode = '" & SqlText(CStr(mydataset1.Tables("Stcodemain").Rows(i)("Stcode"))) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    myStcut = CDec(mySqldr.Item("Stcut"))
                End If
                mySqldr.Close()

                ' In branch mode every row gets the working location; otherwise each item keeps
                ' its own main location.
                If myWorkBranch = "Y" Then
                    mLocationcode = myLocationcode
                Else
                    mLocationcode = mydataset1.Tables("Stcodemain").Rows(i)("Locationmain")
                End If

                ' Below-minimum mode adds the item only when its balance is under Minquan, e.g.
                ' Minquan 20 with balance 7 is added and balance 20 is not. The other mode adds
                ' every item. Item is numbered from newi, so it runs 1..n over the added rows
                ' only.
                If ComboType.SelectedIndex = 0 Then
                    If myBalancequan < mydataset1.Tables("Stcodemain").Rows(i)("Minquan") Then
                        newi = newi + 1
                        newrow = mydataset.Tables("Stcodemain").NewRow
                        newrow("Item") = newi
                        newrow("Stcode") = mydataset1.Tables("Stcodemain").Rows(i)("Stcode")
                        newrow("Stdes") = mydataset1.Tables("Stcodemain").Rows(i)("Stdes")
                        newrow("Minquan") = mydataset1.Tables("Stcodemain").Rows(i)("Minquan")
                        newrow("Remainquan") = myBalancequan
                        newrow("Stgroupcode") = mydataset1.Tables("Stcodemain").Rows(i)("Stgroupcode")
                        newrow("Stcut") = myStcut
                        ' Each row stands for one unit: Stitem is 1, and Cost and Sumcost both
                        ' take the unit cost.
                        newrow("Stitem") = 1
                        newrow("Stcount") = mydataset1.Tables("Stcodemain").Rows(i)("Stcount")
                        newrow("Locationmain") = mLocationcode
                        newrow("Cuttype") = mydataset1.Tables("Stcodemain").Rows(i)("Cuttype")
                        newrow("Costtype") = mydataset1.Tables("Stcodemain").Rows(i)("Costtype")
                        newrow("Stminus") = mydataset1.Tables("Stcodemain").Rows(i)("Stminus")
                        newrow("SNtype") = mydataset1.Tables("Stcodemain").Rows(i)("SNtype")
                        newrow("Cost") = myCost
                        newrow("Sumcost") = myCost
                        newrow("Buyacc") = mydataset1.Tables("Stcodemain").Rows(i)("Buyacc")
                        newrow("Vatcalc") = mydataset1.Tables("Stcodemain").Rows(i)("Vatcalc")
                        mydataset.Tables("Stcodemain").Rows.Add(newrow)
                    End If
                Else
                    newi = newi + 1
                    newrow = mydataset.Tables("Stcodemain").NewRow
                    newrow("Item") = newi
                    newrow("Stcode") = mydataset1.Tables("Stcodemain").Rows(i)("Stcode")
                    newrow("Stdes") = mydataset1.Tables("Stcodemain").Rows(i)("Stdes")
                    newrow("Minquan") = mydataset1.Tables("Stcodemain").Rows(i)("Minquan")
                    newrow("Remainquan") = myBalancequan
                    newrow("Stgroupcode") = mydataset1.Tables("Stcodemain").Rows(i)("Stgroupcode")
                    newrow("Stcut") = myStcut
                    newrow("Stitem") = 1
                    newrow("Stcount") = mydataset1.Tables("Stcodemain").Rows(i)("Stcount")
                    newrow("Locationmain") = mLocationcode
                    newrow("Cuttype") = mydataset1.Tables("Stcodemain").Rows(i)("Cuttype")
                    newrow("Costtype") = mydataset1.Tables("Stcodemain").Rows(i)("Costtype")
                    newrow("Stminus") = mydataset1.Tables("Stcodemain").Rows(i)("Stminus")
                    newrow("SNtype") = mydataset1.Tables("Stcodemain").Rows(i)("SNtype")
                    newrow("Cost") = myCost
                    newrow("Sumcost") = myCost
                    newrow("Buyacc") = mydataset1.Tables("Stcodemain").Rows(i)("Buyacc")
                    newrow("Vatcalc") = mydataset1.Tables("Stcodemain").Rows(i)("Vatcalc")
                    mydataset.Tables("Stcodemain").Rows.Add(newrow)
                End If
                ' The value only reaches Maximum − 1 inside the loop; the line after the loop
                ' fills the bar.
                ProgressBar.Value = i
            Next

            ProgressBar.Value = ProgressBar.Maximum

            ' Applies the ChkAll state to the new rows, overwriting the Stcode copy the query put
            ' into Chkselect.
            For Subn = 0 To mydataset.Tables("Stcodemain").Rows.Count - 1
                If ChkAll.Checked = True Then
                    mydataset.Tables("Stcodemain").Rows(Subn)("Chkselect") = "Y"
                Else
                    mydataset.Tables("Stcodemain").Rows(Subn)("Chkselect") = "N"
                End If
            Next

            ' The grid is rebound only after every row is built; on an exception the Catch skips
            ' this, so the previous grid contents stay.
            GridControl.DataSource = mydataset.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Opens the code picker modally. The chosen code is read back from myFormParameterStrA, and a
    ''' blank value leaves the begin box unchanged.
    ''' </summary>
    Private Sub BtnBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBegin.Click
        Dim f As New Frm_seekstcode
        f.Location = New Point(myScreenX, myScreenY)
        f.ShowDialog(Me)
        f.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same as the Begin button, but fills the end of the range.
    ''' </summary>
    Private Sub BtnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnd.Click
        Dim f As New Frm_seekstcode
        f.Location = New Point(myScreenX, myScreenY)
        f.ShowDialog(Me)
        f.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub

    Private Sub BtnRefreshstgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshstgroup.Click
        SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Refills the group combo with "ALL" followed by one "code = description" entry per group,
    ''' ordered by code, and selects ALL. GetStgroupcode depends on that " = " format.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim mySql As String = ""

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim oleDbDa As OleDbDataReader
        Dim sqlDa As SqlDataReader
        Dim myDa As MySqlDataReader

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' ALL is always at index 0, which SeekData treats as "no group filter".
            ComboStgroupcode.Items.Clear()
            ComboStgroupcode.Items.Add("ALL")

            While mySqldr.Read
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            End While
            mySqldr.Close()
            myConn.Close()

            ' The count is always at least one because of ALL, so ALL ends up selected after each
            ' refresh.
            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        Finally
            ' Restores the cursor whether or not loading failed.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the group code from the combo text by cutting everything from the space before "=".
    ''' The scan runs right to left and each hit overwrites the result, so the leftmost "=" wins and
    ''' a description containing "=" is harmless. Example: "A01 = Food" has "=" at position 5,
    ''' giving Mid(text, 1, 3) = "A01". Text with no "=", such as "ALL", returns an empty string.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim i As Integer = 0
        Dim rValue As String = ""
        For i = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, i, 1) = "=" Then
                rValue = Mid(ComboStgroupcode.Text, 1, i - 2)
            End If
        Next
        Return rValue
    End Function

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Resets the form: empty range, an empty grid with the Stcodemain columns, a reloaded group
    ''' list on ALL, the first type entry and ChkAll on. Because the grid is already empty when
    ''' ChkAll is set, its handler has no rows to change.
    ''' </summary>
    Private Sub ClearText()
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        SetTemp()
        TxtMultibegin.Focus()
        SetStgroupcode()
        ComboType.SelectedIndex = 0
        ChkAll.Checked = True
        TxtMultibegin.Focus()
    End Sub

    ''' <summary>
    ''' Queries Stcodemain for a code literal that no item is expected to have. This yields tables
    ''' with the Stcodemain columns and no rows: one is bound to the grid, and another replaces the
    ''' shared myDataset.
    ''' </summary>
    Private Sub SetTemp()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim Strsql As String = ""

        Strsql = "Select * From Stcodemain Where Stcode='XXXXBLANKXXXX' "

        Dim ds As DataSet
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
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(Strsql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(Strsql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(Strsql, myConn)
            End Select

            myDataset = New DataSet
            ds = New DataSet
            myAdapter.Fill(ds, "Stcodemain")
            myAdapter.Fill(myDataset, "Stcodemain")
            GridControl.DataSource = ds.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Closes the connection on both the success and the error path.
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Savedata()
    End Sub

    ''' <summary>
    ''' Builds an empty result table from Stcodemain plus the extra columns a caller reads, then
    ''' adds one row per grid row marked "Y". The form is closed only if this all succeeds. The
    ''' results are left in the shared myDataset; nothing is written to the database here.
    ''' </summary>
    Public Sub Savedata()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim Strsql As String = ""
        Dim q As DataRow, i As Integer

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The extra columns are aliases of Minquan, Locationmain and Stcount, so they take
            ' those columns' types. The code literal in the Where clause leaves the table with no
            ' rows before the selected rows are added.
            Strsql = " Select Stcodemain.* , Minquan As Item, Minquan As Stitem, Minquan As Stcut, Minquan As Cost, Minquan As Sumcost, "
            Strsql &= "  Minquan As Quan, Minquan As Stquan, Minquan As Amount, Minquan As  Reduceitempercent, Minquan As Reduceitemmoney, "
            Strsql &= "  Locationmain As Locationcode,Stcount As Usecount "
            Strsql &= " From Stcodemain Where Stcode ='XXXXBLANKXXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(Strsql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(Strsql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(Strsql, myConn)
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Stcodemain")

            For i = 0 To GridView.RowCount - 1
                If GridView.GetRowCellValue(i, GridView.Columns("Chkselect")) = "Y" Then
                    q = myDataset.Tables("Stcodemain").NewRow
                    q.Item("Item") = GridView.GetRowCellValue(i, GridView.Columns("Item"))
                    q.Item("Stcode") = GridView.GetRowCellValue(i, GridView.Columns("Stcode"))
                    q.Item("Stdes") = GridView.GetRowCellValue(i, GridView.Columns("Stdes"))
                    q.Item("Stgroupcode") = GridView.GetRowCellValue(i, GridView.Columns("Stgroupcode"))
                    q.Item("Stcut") = GridView.GetRowCellValue(i, GridView.Columns("Stcut"))
                    q.Item("Stitem") = GridView.GetRowCellValue(i, GridView.Columns("Stitem"))
                    ' Some names change on the way out: grid Stcount goes to Usecount and grid
                    ' Locationmain goes to Locationcode.
                    q.Item("Usecount") = GridView.GetRowCellValue(i, GridView.Columns("Stcount"))
                    q.Item("Locationcode") = GridView.GetRowCellValue(i, GridView.Columns("Locationmain"))
                    q.Item("Cuttype") = GridView.GetRowCellValue(i, GridView.Columns("Cuttype"))
                    q.Item("Costtype") = GridView.GetRowCellValue(i, GridView.Columns("Costtype"))
                    q.Item("Stminus") = GridView.GetRowCellValue(i, GridView.Columns("Stminus"))
                    q.Item("SNtype") = GridView.GetRowCellValue(i, GridView.Columns("SNtype"))
                    ' Each saved line is one unit with no discount, so Amount equals the row's
                    ' Sumcost.
                    q.Item("Quan") = 1
                    q.Item("Stquan") = 1
                    q.Item("Cost") = GridView.GetRowCellValue(i, GridView.Columns("Cost"))
                    q.Item("Sumcost") = GridView.GetRowCellValue(i, GridView.Columns("Sumcost"))
                    q.Item("Reduceitempercent") = 0
                    q.Item("Reduceitemmoney") = 0
                    q.Item("Amount") = GridView.GetRowCellValue(i, GridView.Columns("Sumcost"))
                    q.Item("Buyacc") = GridView.GetRowCellValue(i, GridView.Columns("Buyacc"))
                    q.Item("Vatcalc") = GridView.GetRowCellValue(i, GridView.Columns("Vatcalc"))
                    myDataset.Tables("Stcodemain").Rows.Add(q)
                End If
            Next
            myConn.Close()
            ' Reached only when every row copied without error; on failure the form stays open
            ' with the message shown.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Moving the focused row away and back makes the grid post the toggled checkbox into the row's
    ''' Chkselect value at once. Savedata and ChkAll therefore see the current state without the
    ''' user leaving the cell.
    ''' </summary>
    Private Sub RpChkselect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RpChkselect.CheckedChanged
        Dim RowHandle As Integer = GridView.FocusedRowHandle
        GridView.MoveNext()
        GridView.FocusedRowHandle = RowHandle
        GridView.CloseEditor()
    End Sub

    ''' <summary>
    ''' Sets every grid row to Y or N. SeekData also applies ChkAll to the rows it builds, so the
    ''' choice carries over to the next search.
    ''' </summary>
    Private Sub ChkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAll.CheckedChanged
        Dim i As Integer
        For i = 0 To GridView.RowCount - 1
            If ChkAll.Checked = True Then
                GridView.SetRowCellValue(i, GridView.Columns("Chkselect"), "Y")
            Else
                GridView.SetRowCellValue(i, GridView.Columns("Chkselect"), "N")
            End If
        Next
    End Sub
End Class
