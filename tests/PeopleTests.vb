Imports M = SolveBex.myModule

' Customers (Frm_arcode), suppliers (Frm_apcode), users (Frm_usercode), permissions and the program
' log, driven through the forms' own code against the database named by BEX_DB.
Public Class PeopleTests
    Implements IDisposable

    ''' <summary>
    ''' The program's main window, returned by Start.SolveBex. Tests call its menu and toolbar
    ''' handlers by name and read its MdiChildren to find the forms those handlers opened.
    ''' </summary>
    Private ReadOnly mMain As Form

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup runs before every test. It logs in
    ''' as user "001" and deletes every row whose code starts with "T-", so no test sees rows left
    ''' behind by another.
    ''' </summary>
    Public Sub New()
        ' The running program, started and logged in as its user does (Support/Start.vb).
        mMain = Start.SolveBex()
        M.myUserCode = "001"
        ' Both parameter strings start empty, so a value read afterwards, such as "T-U1 - Tester"
        ' after a login, can only have come from the code under test.
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        ' Tables whose names start with "Ar" are keyed by Arcode and the rest by Apcode. For
        ' example, "Armember" gives "Delete From Armember Where Arcode Like 'T-%'" and "Apdoclink"
        ' gives "... Where Apcode Like 'T-%'".
        For Each t In {"Arcode", "Arphone", "Arcontact", "Ardoclink", "Armember", "Apcode", "Apphone", "Apcontact", "Apdoclink"}
            Db.Exec("Delete From " & t & " Where " & If(t.StartsWith("Ar"), "Arcode", "Apcode") & " Like 'T-%'")
        Next
        ' Users, permissions and persons are cleared by their own code columns. Personphone is not
        ' cleared here, so the person phone test deletes its own rows first.
        Db.Exec("Delete From Usercode Where Usercode Like 'T-%'")
        Db.Exec("Delete From Permission Where Usercode Like 'T-%'")
        Db.Exec("Delete From Personcode Where Personcode Like 'T-%'")
    End Sub

    ''' <summary>
    ''' Runs after each test. It closes the forms the test opened and restores the two globals that
    ''' tests change: the permission test logs in as "T-U2" and the persons test sets the same-user
    ''' flag to "Y".
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseForms()
        M.myUserCode = "001"
        M.mySameuser = "N"
    End Sub

    ' A contact and a document link, typed into the rows that the form's own buttons add.
    Private Sub AddContactAndLink(f As Form, p As String)
        ' The phone-type list is named from the prefix, so "Ar" checks RpArphonetype. Its second
        ' item must match this exact text.
        Assert.Equal("2 = ที่บ้าน", Ctl(f, "Rp" & p & "phonetype").Items(1))
        ' Each button adds one empty row. The values are written to row 0, so the contact and link
        ' grids must be empty before the call. Callers therefore use a new form or a record with
        ' no contacts or links.
        Ui.Invoke(f, "BtnAddcontact_Click", Nothing, EventArgs.Empty)
        ' The contact grid has the same name on both forms, while the document-link grid carries
        ' the prefix, for example "GridViewApdoclink".
        Dim contact = Ctl(f, "GridViewContact")
        contact.SetRowCellValue(0, p & "contactname", "Somchai")
        contact.SetRowCellValue(0, p & "contacttel", "0812345678")
        Ui.Invoke(f, "BtnAdddoclink_Click", Nothing, EventArgs.Empty)
        Dim link = Ctl(f, "GridView" & p & "doclink")
        link.SetRowCellValue(0, p & "doclinkdes", "contract")
        link.SetRowCellValue(0, p & "doclinkpath", "/tmp/contract.pdf")
    End Sub

    <Fact>
    Public Sub Customer_is_added_with_contact_and_document_link()
        Ui.Answer()
        ' The language file for this form is withheld, yet AddContactAndLink still checks the
        ' phone-type text, so that text must be available without the file.
        Ui.NoLanguageFile("Frm_arcode")
        Dim f = Open(Of SolveBex.Frm_arcode)()
        Ctl(f, "TxtArcode").Text = "T-AR1"
        Ctl(f, "TxtArname").Text = "Customer One"
        AddContactAndLink(f, "Ar")
        ' One save writes the header, contact and link rows under the same code. Each assert below
        ' reads a different table.
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Customer One", Db.Scalar("Select Arname From Arcode Where Arcode='T-AR1'"))
        Assert.Equal("Somchai", Db.Scalar("Select Arcontactname From Arcontact Where Arcode='T-AR1'"))
        Assert.Equal("/tmp/contract.pdf", Db.Scalar("Select Ardoclinkpath From Ardoclink Where Arcode='T-AR1'"))
    End Sub

    <Fact>
    Public Sub Customer_is_found_typed_and_through_the_seek_form()
        ' The customer is written straight to the table, so the form is only used to find it.
        Db.Exec("Insert Into Arcode (Arcode, Arname) Values ('T-AR2', 'Customer Two')")
        ' The handler drives only the customer seek window and returns False for any other window.
        ' It chooses the second search option, seeks the code and double-clicks the result to hand
        ' it back to the customer form.
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seekarcode" Then Return False
                      Ctl(w, "RadioButton2").Checked = True
                      Ctl(w, "TxtSeek").Text = "T-AR2"
                      Ui.Invoke(w, "SeekData")
                      Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_arcode)()
        Ctl(f, "TxtArcode").Text = "T-AR2"
        ' Leaving the code box looks up the typed code and fills in the name, which the next
        ' assert checks.
        Ui.Invoke(f, "TxtArcode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("Customer Two", Ctl(f, "TxtArname").Text)
        ' Clearing first makes sure the code and name checked after the seek came from the seek
        ' window, not from the earlier lookup.
        Ui.Invoke(f, "ClearText")
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal("T-AR2", Ctl(f, "TxtArcode").Text)
        Assert.Equal("Customer Two", Ctl(f, "TxtArname").Text)
    End Sub

    <Fact>
    Public Sub Customer_is_edited()
        ' Only T-AR6 gets a phone and a document link, so any rows found later under T-AR3 could
        ' only have been copied from the form's grids.
        Db.Exec("Insert Into Arcode (Arcode, Arname) Values ('T-AR3', 'Old name'), ('T-AR6', 'Somchai')")
        Db.Exec("Insert Into Arphone (Arcode, Arphonetype, Arphoneno) Values ('T-AR6', 'M', '0899999999')")
        Db.Exec("Insert Into Ardoclink (Arcode, Ardoclinkitem, Ardoclinkday, Ardoclinkpath) Values ('T-AR6', 1, '2026-01-01', '/tmp/contract.pdf')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_arcode)()
        ' T-AR3 has no phones or document links: those of the customer shown before it are not
        ' shown or saved with it.
        Ui.Invoke(f, "ShowArcode", "T-AR6")
        ' The order matters. Showing T-AR6 first fills the phone and link grids. If showing T-AR3
        ' kept them, the save would write them under T-AR3 and both counts below would be 1, not
        ' 0.
        Ui.Invoke(f, "ShowArcode", "T-AR3")
        Ctl(f, "TxtArname").Text = "New name"
        Ui.Invoke(f, "SaveData")
        Assert.Equal("New name", Db.Scalar("Select Arname From Arcode Where Arcode='T-AR3'"))
        ' MySQL returns Count(*) as a 64-bit integer, so the expected value is the Long literal
        ' 0L. A plain 0 is an Integer and would not be equal.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Arphone Where Arcode='T-AR3'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Ardoclink Where Arcode='T-AR3'"))
    End Sub

    ' A document link stored without a date stays, still without one, when its customer is edited.
    <Fact>
    Public Sub Customer_with_an_undated_document_link_is_edited()
        Db.Exec("Insert Into Arcode (Arcode, Arname) Values ('T-AR7', 'Old name')")
        ' Ardoclinkday is left out of the insert, so it is NULL. The check at the end expects
        ' DBNull.Value, not an empty or default date.
        Db.Exec("Insert Into Ardoclink (Arcode, Ardoclinkitem, Ardoclinkpath) Values ('T-AR7', 1, '/tmp/contract.pdf')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_arcode)()
        Ui.Invoke(f, "ShowArcode", "T-AR7")
        Ctl(f, "TxtArname").Text = "New name"
        Ui.Invoke(f, "SaveData")
        Assert.Equal("New name", Db.Scalar("Select Arname From Arcode Where Arcode='T-AR7'"))
        Assert.Equal(DBNull.Value, Db.Scalar("Select Ardoclinkday From Ardoclink Where Arcode='T-AR7' And Ardoclinkpath='/tmp/contract.pdf'"))
    End Sub

    <Fact>
    Public Sub Customer_is_deleted()
        Db.Exec("Insert Into Arcode (Arcode, Arname) Values ('T-AR4', 'Gone')")
        Db.Exec("Insert Into Arcontact (Arcode, Arcontactname) Values ('T-AR4', 'Somchai')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_arcode)()
        Ui.Invoke(f, "ShowArcode", "T-AR4")
        ' The delete must remove the contact row as well as the customer, so the contact table has
        ' its own zero-count check.
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Arcode Where Arcode='T-AR4'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Arcontact Where Arcode='T-AR4'"))
    End Sub

    <Fact>
    Public Sub Customer_is_printed()
        Db.Exec("Insert Into Arcode (Arcode, Arname) Values ('T-AR5', 'Printed customer')")
        Db.Exec("Insert Into Arcontact (Arcode, Arcontactname) Values ('T-AR5', 'Somchai')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_arcode)()
        Ui.Invoke(f, "ShowArcode", "T-AR5")
        ' After PrintData with "P", the most recent report object is read. It must have been set
        ' to show (Output "Show"), loaded from Rep_arcode.mrt and filled with the header and
        ' contact rows.
        Ui.Invoke(f, "PrintData", "P")
        Dim report = Stimulsoft.Report.StiReport.LastReport
        ' No message may appear during printing, which rules out a message-box error instead of a
        ' report.
        Assert.Empty(Ui.Messages)
        Assert.Equal("Show", report.Output)
        Assert.EndsWith("Rep_arcode.mrt", report.ReportFile)
        Assert.Equal("Printed customer", report.DataSources.Tables("Arcode").Rows(0)("Arname"))
        Assert.Equal("Somchai", report.DataSources.Tables("Arcontact").Rows(0)("Arcontactname"))
    End Sub


    ''' <summary>
    ''' These supplier tests repeat the customer steps with Frm_apcode, the "Ap" prefix and the Ap
    ''' tables.
    ''' </summary>
    <Fact>
    Public Sub Supplier_is_added_with_contact_and_document_link()
        Ui.Answer()
        Ui.NoLanguageFile("Frm_apcode")
        Dim f = Open(Of SolveBex.Frm_apcode)()
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ctl(f, "TxtApname").Text = "Supplier One"
        AddContactAndLink(f, "Ap")
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Supplier One", Db.Scalar("Select Apname From Apcode Where Apcode='T-AP1'"))
        Assert.Equal("Somchai", Db.Scalar("Select Apcontactname From Apcontact Where Apcode='T-AP1'"))
        Assert.Equal("/tmp/contract.pdf", Db.Scalar("Select Apdoclinkpath From Apdoclink Where Apcode='T-AP1'"))
    End Sub

    <Fact>
    Public Sub Supplier_is_found_typed_and_through_the_seek_form()
        Db.Exec("Insert Into Apcode (Apcode, Apname) Values ('T-AP2', 'Supplier Two')")
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seekapcode" Then Return False
                      Ctl(w, "RadioButton2").Checked = True
                      Ctl(w, "TxtSeek").Text = "T-AP2"
                      Ui.Invoke(w, "SeekData")
                      Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_apcode)()
        Ctl(f, "TxtApcode").Text = "T-AP2"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("Supplier Two", Ctl(f, "TxtApname").Text)
        Ui.Invoke(f, "ClearText")
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal("T-AP2", Ctl(f, "TxtApcode").Text)
        Assert.Equal("Supplier Two", Ctl(f, "TxtApname").Text)
    End Sub

    <Fact>
    Public Sub Supplier_is_edited()
        Db.Exec("Insert Into Apcode (Apcode, Apname) Values ('T-AP3', 'Old name')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_apcode)()
        Ui.Invoke(f, "ShowApcode", "T-AP3")
        Ctl(f, "TxtApname").Text = "New name"
        Ui.Invoke(f, "SaveData")
        Assert.Equal("New name", Db.Scalar("Select Apname From Apcode Where Apcode='T-AP3'"))
    End Sub

    ' An apostrophe, or a backslash of a Windows path, in the text of an edit is saved as typed.
    <Fact>
    Public Sub Supplier_text_with_an_apostrophe_or_a_backslash_is_edited_as_typed()
        Db.Exec("Insert Into Apcode (Apcode, Apname) Values ('T-AP6', 'Old name')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_apcode)()
        Ui.Invoke(f, "ShowApcode", "T-AP6")
        Ctl(f, "TxtApname").Text = "O'Brien & Sons"
        Ctl(f, "TxtApcomments").Text = "Invoices in C:\Suppliers\"
        ' Adds one phone row. Its type is set to the first item of the type list, and the phone
        ' check below expects that item to be stored as '1'.
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Ctl(f, "GridView").SetRowCellValue(0, "Apphonetype", Ctl(f, "RpApphonetype").Items(0))
        Ctl(f, "GridView").SetRowCellValue(0, "Apphoneno", "02-555-0100 (O'Brien)")
        AddContactAndLink(f, "Ap")
        ' Replaces the link path set by AddContactAndLink with a Windows path that contains both a
        ' backslash and an apostrophe.
        Ctl(f, "GridViewApdoclink").SetRowCellValue(0, "Apdoclinkpath", "C:\Docs\O'Brien contract.pdf")
        Ui.Invoke(f, "SaveData")
        Assert.Equal("O'Brien & Sons", Db.Scalar("Select Apname From Apcode Where Apcode='T-AP6'"))
        ' The text ends in a backslash. MySQL reads a backslash inside a quoted literal as an
        ' escape character, so this text must be stored exactly as typed.
        Assert.Equal("Invoices in C:\Suppliers\", Db.Scalar("Select Apcomments From Apcode Where Apcode='T-AP6'"))
        Assert.Equal("02-555-0100 (O'Brien)", Db.Scalar("Select Apphoneno From Apphone Where Apcode='T-AP6' And Apphonetype='1'"))
        Assert.Equal("C:\Docs\O'Brien contract.pdf", Db.Scalar("Select Apdoclinkpath From Apdoclink Where Apcode='T-AP6'"))
    End Sub

    <Fact>
    Public Sub Supplier_is_deleted()
        Db.Exec("Insert Into Apcode (Apcode, Apname) Values ('T-AP4', 'Gone')")
        Db.Exec("Insert Into Apcontact (Apcode, Apcontactname) Values ('T-AP4', 'Somchai')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_apcode)()
        Ui.Invoke(f, "ShowApcode", "T-AP4")
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Apcode Where Apcode='T-AP4'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Apcontact Where Apcode='T-AP4'"))
    End Sub

    <Fact>
    Public Sub Supplier_is_printed()
        Db.Exec("Insert Into Apcode (Apcode, Apname) Values ('T-AP5', 'Printed supplier')")
        Db.Exec("Insert Into Apcontact (Apcode, Apcontactname) Values ('T-AP5', 'Somchai')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_apcode)()
        Ui.Invoke(f, "ShowApcode", "T-AP5")
        Ui.Invoke(f, "PrintData", "P")
        Dim report = Stimulsoft.Report.StiReport.LastReport
        Assert.Empty(Ui.Messages)
        Assert.Equal("Show", report.Output)
        Assert.EndsWith("Rep_apcode.mrt", report.ReportFile)
        Assert.Equal("Printed supplier", report.DataSources.Tables("Apcode").Rows(0)("Apname"))
        Assert.Equal("Somchai", report.DataSources.Tables("Apcontact").Rows(0)("Apcontactname"))
    End Sub

    <Fact>
    Public Sub User_is_added_with_a_password_and_logs_in()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_usercode)()
        Ctl(f, "TxtUsercode").Text = "T-U1"
        Ctl(f, "TxtUsername").Text = "Tester"
        Ctl(f, "TxtPasswords").Text = "pw42"
        Ui.Invoke(f, "SaveData")
        ' The stored password must equal the encoded form of "pw42" under myKey, not the plain
        ' text.
        Assert.Equal(M.ShowEncode("pw42", M.myKey), Db.Scalar("Select Passwords From Usercode Where Usercode='T-U1'"))
        f.Close()

        Dim login = Open(Of SolveBex.Frm_login)()
        Dim users = Ctl(login, "ComboUserName")
        ' FindString returns the first item that starts with the given text. This selects the
        ' entry for "T-U1" from items that start with the code followed by " :".
        users.SelectedIndex = users.FindString("T-U1 :")
        Ctl(login, "TxtPassword").Text = "pw42"
        ' When Chkpass accepts the password, the logged-in user becomes T-U1 and parameter string
        ' A becomes the code and name joined by " - ".
        Ui.Invoke(login, "Chkpass")
        Assert.Equal("T-U1", M.myUserCode)
        Assert.Equal("T-U1 - Tester", M.myFormParameterStrA)
    End Sub

    ' With the same-user setting on, each person added gets a login user of its own code; no two
    ' of them share a known password, and the user window sets the one the person logs in with.
    <Fact>
    Public Sub Persons_added_as_users_share_no_password_until_one_is_set()
        ' The same-user flag is set to "Y". Dispose sets it back to "N".
        M.mySameuser = "Y"
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_personcode)()
        ' Both persons are saved from the same form instance, one after the other.
        For Each code In {"T-P7", "T-P8"}
            Ctl(f, "TxtPersoncode").Text = code
            Ctl(f, "TxtPersonname").Text = "Person " & code
            Ui.Invoke(f, "SaveData")
        Next
        ' The code is passed as the parameter @p0, so each person's user row is read back with its
        ' own code.
        Dim stored = {"T-P7", "T-P8"}.Select(Function(c) CStr(Db.Scalar("Select Passwords From Usercode Where Usercode=@p0", c))).ToArray()
        Assert.NotEqual(stored(0), stored(1))
        ' Decoding each stored password and trimming it must never give an empty string, so
        ' neither user has a blank password.
        Assert.DoesNotContain("", stored.Select(Function(p) M.ShowDecode(p, M.myKey).Trim()))
        f.Close()

        Dim users = Open(Of SolveBex.Frm_usercode)()
        ' Loads the existing user T-P7. Saving with a new password must replace the stored value
        ' with the encoded "pw7".
        Ui.Invoke(users, "ShowUsercode", "T-P7")
        Ctl(users, "TxtPasswords").Text = "pw7"
        Ui.Invoke(users, "SaveData")
        Assert.Equal(M.ShowEncode("pw7", M.myKey), Db.Scalar("Select Passwords From Usercode Where Usercode='T-P7'"))
    End Sub

    <Fact>
    Public Sub Permission_set_for_a_user_refuses_the_form()
        ' The user is inserted directly, so the permission form can find it by code.
        Db.Exec("Insert Into Usercode (Usercode, Username, Prguser, BranchNo) Values ('T-U2', 'Clerk', 'Y', '00')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_permission)()
        Ctl(f, "TxtUsercode").Text = "T-U2"
        ' Leaving the code box loads one grid row per form for this user.
        Ui.Invoke(f, "TxtUsercode_Leave", Nothing, EventArgs.Empty)
        Dim grid = Ctl(f, "GridView")
        ' The row stays at -1 if Frm_arcode is missing. If the name appears more than once, the
        ' last match wins.
        Dim row As Integer = -1
        For i = 0 To grid.RowCount - 1
            If grid.GetRowCellValue(i, "Formname") = "Frm_arcode" Then row = i
        Next
        ' Only this checkbox is cleared. The saved value must be "N" for it and "Y" for an
        ' untouched form such as Frm_apcode.
        grid.SetRowCellValue(row, "Canopen", False)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("N", Db.Scalar("Select Canopen From Permission Where Usercode='T-U2' And Formname='Frm_arcode'"))
        Assert.Equal("Y", Db.Scalar("Select Canopen From Permission Where Usercode='T-U2' And Formname='Frm_apcode'"))
        f.Close()

        ' The tests now run as the restricted user and call both menu handlers. CheckForm is
        ' expected to return False for the refused form and True for the allowed one.
        M.myUserCode = "T-U2"
        Ui.Invoke(mMain, "mnuArcode_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(mMain, "mnuApcode_Click", Nothing, EventArgs.Empty)
        Assert.False(M.CheckForm("Frm_arcode"))
        Assert.True(M.CheckForm("Frm_apcode"))
    End Sub

    <Fact>
    Public Sub Program_log_lists_the_rows_SaveLog_wrote()
        ' Both the connection and the command are disposed at End Using. The connection is opened
        ' before SaveLogMySQL receives it.
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(M.myStrConn), cmd As New MySql.Data.MySqlClient.MySqlCommand()
            conn.Open()
            M.SaveLogMySQL("Test form", "Frm_test", "T-DOC1", "A", "people test", conn, cmd, Nothing)
        End Using
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_programlog)()
        ' Filters by "001", the user the constructor logged in as when the log row was written.
        Ctl(f, "TxtUsercode").Text = "001"
        Ui.Invoke(f, "SeekData")
        Dim grid = Ctl(f, "GridView")
        Dim docs As New List(Of String)
        For i = 0 To grid.RowCount - 1
            ' Appending "" gives a String for each cell value, whatever type the grid holds.
            docs.Add(grid.GetRowCellValue(i, "Docno") & "")
        Next
        Assert.Contains("T-DOC1", docs)
    End Sub

    <Fact>
    Public Sub Menu_entries_open_the_people_forms()
        Ui.Answer()
        ' Each handler is expected to open exactly one form. BtnQ2_Click opens the customer form.
        For Each handler In {"BtnQ2_Click", "mnuApcode_Click", "ToolsBtnUsercode_Click", "ToolsBtnPermit_Click", "ToolsBtnProgramlog_Click"}
            Ui.Invoke(mMain, handler, Nothing, EventArgs.Empty)
        Next
        ' The check compares the children in order, so the forms must appear in the same order the
        ' handlers ran and no other child form may be open.
        Assert.Equal({"Frm_arcode", "Frm_apcode", "Frm_usercode", "Frm_permission", "Frm_programlog"}, mMain.MdiChildren.Select(Function(c) c.Name).ToArray())
    End Sub

    ' At FormSize=ORG these forms fix their own size; with the fonts of config/fonts.conf their
    ' controls keep the designed size under Mono, and the buttons stay inside the form.
    <Fact>
    Public Sub Buttons_stay_inside_the_forms_that_fix_their_size()
        Ui.Answer()
        ' Each entry has the form "handler:button,button". For example,
        ' "mnuAdjustprice_Click:BtnCalc" opens a form through that handler and checks its BtnCalc.
        Dim buttons = {"mnuPersoncode_Click:BtnAddPicture,BtnRemovePicture,BtnWebcam", "mnuApcode_Click:BtnOpenFile,BtnClearImg,BtnWebcam,BtnOpenlinkfile",
                       "ToolsBtnAppay_Click:BtnAddMoney", "mnuAdjustprice_Click:BtnCalc", "mnuAdjuststdcost_Click:BtnCalc", "ToolsBtnSale_Click:BtnAddMoney",
                       "ToolsBtnArinvoice_Click:BtnAddcard", "ToolsBtnArpay_Click:BtnAddMoney", "ToolsBtnCalcinvoice_Click:BtnAddcard"}
        Dim outside As New List(Of String)
        For Each entry In buttons
            Dim part = entry.Split(":"c)
            Ui.Invoke(mMain, part(0), Nothing, EventArgs.Empty)
            ' The last MDI child is taken to be the form the handler just opened.
            Dim form = mMain.MdiChildren.Last()
            For Each button In part(1).Split(","c)
                Dim b = CType(Ctl(form, button), Control)
                ' Bounds are relative to the button's parent. Adding each container's Location on
                ' the way up to the form gives the button's position in form coordinates. For
                ' example, a button at (10,5) in a panel at (200,300) lands at (210,305).
                Dim r = b.Bounds
                Dim c = b.Parent
                Do Until c Is form
                    r.Offset(c.Location) : c = c.Parent
                Loop
                ' The whole rectangle must lie inside the client area. Every failure is collected,
                ' so one run reports all misplaced buttons.
                If Not form.ClientRectangle.Contains(r) Then outside.Add(form.Name & "." & button)
            Next
        Next
        Assert.Empty(outside)
    End Sub

    ' The webcam window's stand-in camera: Start, Capture, OK; the photo is saved and shown.
    <Fact>
    Public Sub Supplier_photo_is_taken_with_the_webcam()
        ' Only the webcam window is answered. Its three buttons are clicked in order: start,
        ' capture, then OK.
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_webcam" Then Return False
                      For Each handler In {"BtnStart_Click", "BtnCapture_Click", "BtnOk_Click"}
                          Ui.Invoke(w, handler, Nothing, EventArgs.Empty)
                      Next
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_apcode)()
        Ui.Invoke(f, "BtnWebcam_Click", Nothing, EventArgs.Empty)
        ' Reads the form's private mPathfile field. The file it names must exist after the
        ' capture.
        Assert.True(IO.File.Exists(CStr(Ui.Member(f, "mPathfile"))))
        Assert.NotNull(Ctl(f, "Picture").Image)
    End Sub

    ' Where no program opens the linked document, the program's own message says so.
    <Fact>
    Public Sub Document_link_without_a_viewer_gives_the_programs_message()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_apcode)()
        AddContactAndLink(f, "Ap")
        ' Selects the link row added above, so the open button acts on that row.
        Ctl(f, "GridViewApdoclink").FocusedRowHandle = 0
        Ui.Invoke(f, "BtnOpenlinkfile_Click", Nothing, EventArgs.Empty)
        ' The message shown last must begin with the text held in the form's mErrorMsg field.
        Assert.StartsWith(CStr(Ui.Member(f, "mErrorMsg")), Ui.LastMessage)
    End Sub

    <Fact>
    Public Sub Blank_customer_code_is_refused_with_the_programs_message()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_arcode)()
        Ctl(f, "TxtArname").Text = "No code"
        Ui.Invoke(f, "SaveData")
        ' Exactly one message may appear, and it must be the form's own text. The count check then
        ' confirms that nothing was saved.
        Assert.Equal({"ไม่มีการป้อนรหัสโปรดตรวจสอบ !"}, Ui.Messages.ToArray())
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Arcode Where Arname='No code'"))
    End Sub

    ' "-" and "+" in a person's phone grid, a phone typed into the new row and a Tab to the next cell:
    ' the closing cell editor leaves the focus on the grid (the code box's Leave would reload the person).
    <Fact>
    Public Sub Person_phone_typed_into_a_new_row_takes_a_Tab_and_is_saved()
        ' The constructor does not clear Personphone, so this test deletes its own rows first.
        Db.Exec("Delete From Personphone Where Personcode='T-P9'")
        Db.Exec("Insert Into Personcode (Personcode, Personname, BranchNo) Values ('T-P9', 'Malee', '00')")
        Db.Exec("Insert Into Personphone (Personcode, Personphonetype, Personphoneno) Values ('T-P9', 'M', '0899999999'), ('T-P9', 'H', '021111111')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_personcode)()
        Ctl(f, "TxtPersoncode").Text = "T-P9"
        ' The counts below need both stored phones in the grid before "-" is clicked: two rows,
        ' minus the one removed, plus the new one, gives 2.
        Ctl(f, "BtnRemoveItem").Focus()
        Ctl(f, "BtnRemoveItem").PerformClick()
        Ctl(f, "BtnAddItem").PerformClick()
        ' Types the number into row 1, the row just added, and presses Tab. The grid returned must
        ' then have its current cell in the next column, Personphoneext.
        Dim g = Ui.TypeAndTab(f, 1, "Personphoneno", "0812345678")
        Assert.Equal("Personphoneext", g.CurrentCell.OwningColumn.Name)
        Ui.Invoke(f, "SaveData")
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Personphone Where Personcode='T-P9'"))
        Assert.Equal(1L, Db.Scalar("Select Count(*) From Personphone Where Personcode='T-P9' And Personphoneno='0812345678'"))
    End Sub
End Class
