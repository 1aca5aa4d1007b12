Imports M = SolveBex.myModule

' The basic codes of SolveBex (groups, locations, brands, colours, classes, rounds, projects, open
' codes, persons, branches) and the basic-code report, driven through the forms' own code against
' the database named by BEX_DB. The shared pattern (add, find typed and through the seek form,
' edit, delete, print, blank code) is tried in full on Frm_argroupcode and Frm_personcode; every
' other code screen gets one add-and-find test through its own seek form.
Public Class CodesTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so this setup runs before every
    ''' test. It sets the module-level state the forms read, and it removes the prefixed rows here
    ''' rather than in Dispose, so rows a failed earlier test left behind are also cleared before
    ''' the next test inserts its own.
    ''' </summary>
    Public Sub New()
        Db.UseTestDatabase()
        ' The state a login leaves (Frm_main's start and Frm_login's SetCompany).
        M.myDatabasetype = 2
        ' The connection string takes its database name from Db.Name, so the forms and the test
        ' queries use the same database.
        M.myStrConn = "Server=127.0.0.1;Port=3306;Database=" & Db.Name & ";Uid=bex;Pwd=bexpass;"
        M.myUserCode = "001"
        M.myUserName = "Admin"
        M.myActivate = "N"
        M.myFormSize = "ORG"
        M.mySeekauto = "Y"
        M.myClearText = "Y"
        M.myRunDoc = "Y"
        M.myBranchNo = "00"
        M.myWorkBranch = "N"
        M.mySameuser = "N"
        M.myLinkaccount = "0"
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        ' Each of these eleven tables has a code column with the table's own name, so one Delete
        ' pattern serves all of them. Every code the tests insert begins with "T-", which the Like
        ' pattern matches.
        For Each t In {"Argroupcode", "Apgroupcode", "Locationcode", "Stgroupcode", "Brandcode", "Colorcode", "Classcode", "Roundcode", "Projectcode", "Opencode", "Personcode"}
            Db.Exec("Delete From " & t & " Where " & t & " Like 'T-%'")
        Next
        ' Personphone holds its code in a Personcode column, not one named after itself, so it
        ' needs its own statements. The "TP" rows come from Person_code_is_numbered_from_Docno,
        ' which sets the numbering prefix to TP, so its proposed codes escape the "T-%" pattern.
        Db.Exec("Delete From Personphone Where Personcode Like 'T-%'")
        Db.Exec("Delete From Personcode Where Personcode Like 'TP%'")
        Db.Exec("Delete From Personphone Where Personcode Like 'TP%'")
        ' Arcode rows are inserted only by the report tests near the end of the class.
        Db.Exec("Delete From Arcode Where Arcode Like 'T-%'")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseForms()
    End Sub

    ' Answers the seek form of the given name: types the text, searches and double-clicks the row.
    Private Shared Function Pick(seekForm As String, text As String) As Func(Of Form, Boolean)
        ' Returning False for any window whose Name differs leaves that window unanswered by this
        ' function. The search is invoked before the double-click so the grid holds the matching
        ' rows when the row is picked.
        Return Function(w)
                   If w.Name <> seekForm Then Return False
                   Ctl(w, "TxtSeek").Text = text
                   Ui.Invoke(w, "BtnSeek_Click", Nothing, EventArgs.Empty)
                   Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                   Return True
               End Function
    End Function

    ' All the text a window shows (its controls and the cells of its grids).
    Private Shared Function Texts(w As Control) As String
        ' Recursion collects the caption of every nested control, one per line, so labels and text
        ' boxes inside panels are included.
        Dim s = w.Text & vbLf
        For Each c As Control In w.Controls
            s &= Texts(c)
        Next
        ' Only a grid bound directly to a DataTable adds its cells. Each row becomes one line of
        ' values joined by spaces. Convert.ToString turns DBNull into an empty string, so null
        ' cells do not break the join.
        Dim grid = TryCast(w, DevExpress.XtraGrid.GridControl)
        If grid IsNot Nothing AndAlso TypeOf grid.DataSource Is DataTable Then
            For Each r As DataRow In CType(grid.DataSource, DataTable).Rows
                s &= String.Join(" ", r.ItemArray.Select(Function(x) Convert.ToString(x))) & vbLf
            Next
        End If
        Return s
    End Function

    ' Runs a print job and returns the text of the window the report stand-in shows.
    Private Shared Function Printed(f As Form, print As Action) As String
        ' shown stays Nothing unless some window other than the form and a message box is
        ' answered. The NotNull assertion below therefore fails when the print produced no report
        ' window.
        Dim shown As String = Nothing
        Ui.Answer(Function(w)
                      ' The form under test and message boxes are skipped, so the first other
                      ' window is treated as the report. Its text is captured before it is closed.
                      If w Is f OrElse w.GetType().Name = "MessageBoxForm" Then Return False
                      shown = Texts(w)
                      w.Close()
                      Return True
                  End Function)
        print()
        ' DoEvents processes window messages still pending from the print before the assertions
        ' read shown.
        Application.DoEvents()
        Assert.Empty(Ui.Messages)
        Assert.NotNull(shown)
        Return shown
    End Function

    ' ---- Frm_argroupcode: the whole pattern ----

    <Fact>
    Public Sub Customer_group_is_added()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_argroupcode)()
        Ctl(f, "TxtArgroupcode").Text = "T-G1"
        Ctl(f, "TxtArgroupdes").Text = "Retail customers"
        ' SaveData is invoked by name with no arguments. The saved description is then read back
        ' from the table, so the test fails if the form saved nothing.
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Retail customers", Db.Scalar("Select Argroupdes From Argroupcode Where Argroupcode='T-G1'"))
    End Sub

    <Fact>
    Public Sub Customer_group_is_found_typed_and_through_the_seek_form()
        Db.Exec("Insert Into Argroupcode (Argroupcode, Argroupdes) Values ('T-G2', 'Wholesale')")
        Ui.Answer(Pick("Frm_seekargroupcode", "T-G2"))
        Dim f = Open(Of SolveBex.Frm_argroupcode)()
        Ctl(f, "TxtArgroupcode").Text = "T-G2"
        ' The Leave handler is what loads the typed code. Setting Text alone does not fill the
        ' description.
        Ui.Invoke(f, "TxtArgroupcode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("Wholesale", Ctl(f, "TxtArgroupdes").Text)
        ' The form's caption is passed to ChkMode. "E" is expected once an existing code has been
        ' loaded, as opposed to a new one.
        Assert.Equal("E", M.ChkMode(f.Text))
        Ui.Invoke(f, "ClearText")
        ' After ClearText the code box is empty. The seek button therefore goes through
        ' Frm_seekargroupcode, which Pick answers with T-G2, and both boxes must be filled from
        ' that choice.
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal("T-G2", Ctl(f, "TxtArgroupcode").Text)
        Assert.Equal("Wholesale", Ctl(f, "TxtArgroupdes").Text)
    End Sub

    <Fact>
    Public Sub Customer_group_is_edited()
        Db.Exec("Insert Into Argroupcode (Argroupcode, Argroupdes) Values ('T-G3', 'Old')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_argroupcode)()
        Ui.Invoke(f, "ShowArgroupcode", "T-G3")
        Ctl(f, "TxtArgroupdes").Text = "New"
        Ui.Invoke(f, "SaveData")
        Assert.Equal("New", Db.Scalar("Select Argroupdes From Argroupcode Where Argroupcode='T-G3'"))
    End Sub

    <Fact>
    Public Sub Customer_group_is_deleted()
        Db.Exec("Insert Into Argroupcode (Argroupcode, Argroupdes) Values ('T-G4', 'Gone')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_argroupcode)()
        Ui.Invoke(f, "ShowArgroupcode", "T-G4")
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Argroupcode Where Argroupcode='T-G4'"))
    End Sub

    <Fact>
    Public Sub Customer_group_list_is_printed()
        Db.Exec("Insert Into Argroupcode (Argroupcode, Argroupdes) Values ('T-G5', 'Printed group')")
        Dim f = Open(Of SolveBex.Frm_argroupcode)()
        ' PrintData is invoked with "P" and no prior Answer. Printed registers its own answer for
        ' the report window.
        Dim shown = Printed(f, Sub() Ui.Invoke(f, "PrintData", "P"))
        Assert.Contains("Printed group", shown)
    End Sub

    <Fact>
    Public Sub Blank_customer_group_code_is_refused()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_argroupcode)()
        Ctl(f, "TxtArgroupcode").Text = ""
        Ctl(f, "TxtArgroupdes").Text = "No code"
        Ui.Invoke(f, "SaveData")
        ' The exact message text is compared, so any change to the form's wording fails this test.
        ' The count check confirms that nothing with the description "No code" was written.
        Assert.Equal("ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !", Ui.LastMessage)
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Argroupcode Where Argroupdes='No code'"))
    End Sub

    ' ---- Frm_personcode: the whole pattern with its phones and numbering ----

    <Fact>
    Public Sub Person_is_added_with_a_phone()
        Ui.Answer()
        Ui.NoLanguageFile("Frm_personcode")
        Dim f = Open(Of SolveBex.Frm_personcode)()
        Ctl(f, "TxtPersoncode").Text = "T-P1"
        Ctl(f, "TxtPersonname").Text = "Somchai"
        Ctl(f, "TxtPersonaddr1").Text = "1 Road"
        ' The copy button runs before the grid is filled, and the test then relies on row 0 of
        ' GridView existing. The Personlawaddr1 assertion below expects the typed address to have
        ' reached that column.
        Ui.Invoke(f, "BtnCopy_Click", Nothing, EventArgs.Empty)
        Dim grid = Ctl(f, "GridView")
        ' The second item of the phone-type list is chosen. The assertion below expects it to be
        ' stored as "2", so the saved type is not the item's display text.
        grid.SetRowCellValue(0, "Personphonetype", Ctl(f, "RpPersonphoneno").Items(1))
        grid.SetRowCellValue(0, "Personphoneno", "0812345678")
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Somchai", Db.Scalar("Select Personname From Personcode Where Personcode='T-P1'"))
        Assert.Equal("1 Road", Db.Scalar("Select Personlawaddr1 From Personcode Where Personcode='T-P1'"))
        Assert.Equal("2", Db.Scalar("Select Personphonetype From Personphone Where Personcode='T-P1' And Personphoneno='0812345678'"))
    End Sub

    <Fact>
    Public Sub Person_code_is_numbered_from_Docno()
        ' The run counter is set to 41 for branch 00. Pressing the numbering button should then
        ' propose the next number, 42, formatted by RunDigit after the TP prefix.
        Db.Exec("Update Docno Set Personcoderef='TP', Personcoderun=41 Where BranchNo='00'")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_personcode)()
        Ui.Invoke(f, "BtnRundoc_Click", Nothing, EventArgs.Empty)
        Dim proposed As String = Ctl(f, "TxtPersoncode").Text
        Assert.Equal("TP" & M.RunDigit(42), proposed)
        Ctl(f, "TxtPersonname").Text = "Numbered"
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Numbered", Db.Scalar("Select Personname From Personcode Where Personcode=@p0", proposed))
        ' Saving must write the used number back, so the counter goes from 41 to 42. A second
        ' proposal would then start from 43.
        Assert.Equal(42, CInt(Db.Scalar("Select Personcoderun From Docno Where BranchNo='00'")))
    End Sub

    <Fact>
    Public Sub Person_is_found_typed_and_through_the_seek_form()
        Db.Exec("Insert Into Personcode (Personcode, Personname, BranchNo) Values ('T-P2', 'Malee', '00')")
        Db.Exec("Insert Into Personphone (Personcode, Personphonetype, Personphoneno) Values ('T-P2', 'M', '0899999999')")
        Ui.Answer(Pick("Frm_seekpersoncode", "Malee"))
        Dim f = Open(Of SolveBex.Frm_personcode)()
        Ctl(f, "TxtPersoncode").Text = "T-P2"
        Ui.Invoke(f, "TxtPersoncode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("Malee", Ctl(f, "TxtPersonname").Text)
        Assert.Equal("0899999999", Ctl(f, "GridView").GetRowCellValue(0, "Personphoneno"))
        Ui.Invoke(f, "ClearText")
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal("T-P2", Ctl(f, "TxtPersoncode").Text)
        Assert.Equal("Malee", Ctl(f, "TxtPersonname").Text)
    End Sub

    <Fact>
    Public Sub Person_is_edited()
        ' Both persons are inserted in one multi-row Insert. Only T-P6 gets a phone, so the zero
        ' phone count checked below for T-P3 can only come from the form carrying phones over.
        Db.Exec("Insert Into Personcode (Personcode, Personname, BranchNo) Values ('T-P3', 'Old', '00'), ('T-P6', 'Malee', '00')")
        Db.Exec("Insert Into Personphone (Personcode, Personphonetype, Personphoneno) Values ('T-P6', 'M', '0899999999')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_personcode)()
        ' T-P3 has no phones: the phones of the person shown before it are not shown or saved with it.
        Ui.Invoke(f, "ShowPersoncode", "T-P6")
        Ui.Invoke(f, "ShowPersoncode", "T-P3")
        Ctl(f, "TxtPersonname").Text = "New"
        ' Positions is set along with the name, so the Update must cover more than the name
        ' column.
        Ctl(f, "TxtPositions").Text = "Cashier"
        Ui.Invoke(f, "SaveData")
        Assert.Equal("New", Db.Scalar("Select Personname From Personcode Where Personcode='T-P3'"))
        Assert.Equal("Cashier", Db.Scalar("Select Positions From Personcode Where Personcode='T-P3'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Personphone Where Personcode='T-P3'"))
    End Sub

    <Fact>
    Public Sub Person_is_deleted()
        Db.Exec("Insert Into Personcode (Personcode, Personname, BranchNo) Values ('T-P4', 'Gone', '00')")
        Db.Exec("Insert Into Personphone (Personcode, Personphonetype, Personphoneno) Values ('T-P4', 'M', '0811111111')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_personcode)()
        Ui.Invoke(f, "ShowPersoncode", "T-P4")
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Personcode Where Personcode='T-P4'"))
        ' Deleting a person is expected to remove its Personphone rows as well as its Personcode
        ' row.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Personphone Where Personcode='T-P4'"))
    End Sub

    <Fact>
    Public Sub Person_is_printed()
        Db.Exec("Insert Into Personcode (Personcode, Personname, BranchNo) Values ('T-P5', 'Printed person', '00')")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_personcode)()
        ' The person is loaded before printing, so the report is expected to include the person
        ' now shown.
        Ui.Invoke(f, "ShowPersoncode", "T-P5")
        Dim shown = Printed(f, Sub() Ui.Invoke(f, "PrintData", "P"))
        Assert.Contains("Printed person", shown)
    End Sub

    ' ---- the other code screens: one add and find through the seek form each ----

    ' Types a code and its description, saves, clears and finds the code again through the
    ' screen's seek button and its seek form.
    Private Sub AddAndFind(Of T As {Form, New})(codeBox As String, desBox As String, code As String, des As String, table As String, seekForm As String)
        ' The answer is registered before the form opens, so it is already in place when
        ' BtnSeek_Click opens the seek form later in this method.
        Ui.Answer(Pick(seekForm, code))
        Dim f = Open(Of T)()
        Ctl(f, codeBox).Text = code
        Ctl(f, desBox).Text = des
        Ui.Invoke(f, "SaveData")
        ' This count relies on each table's code column having the table's own name, as in the
        ' constructor's cleanup. The code is passed as @p0 rather than spliced into the SQL.
        Assert.Equal(1L, Db.Scalar("Select Count(*) From " & table & " Where " & table & "=@p0", code))
        Ui.Invoke(f, "ClearText")
        ' This check proves ClearText emptied the description. The values asserted after the seek
        ' must then come from the seek form, not from what was typed.
        Assert.NotEqual(des, Ctl(f, desBox).Text)
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal(code, Ctl(f, codeBox).Text)
        Assert.Equal(des, Ctl(f, desBox).Text)
    End Sub

    <Fact>
    Public Sub Supplier_group_is_added_and_found()
        AddAndFind(Of SolveBex.Frm_apgroupcode)("TxtApgroupcode", "TxtApgroupdes", "T-AG", "Importers", "Apgroupcode", "Frm_seekapgroupcode")
    End Sub

    <Fact>
    Public Sub Location_is_added_and_found()
        AddAndFind(Of SolveBex.Frm_locationcode)("TxtLocationcode", "TxtLocationdes", "T-L", "Back store", "Locationcode", "Frm_seeklocationcode")
    End Sub

    <Fact>
    Public Sub Item_group_is_added_and_found()
        AddAndFind(Of SolveBex.Frm_stgroupcode)("TxtStgroupcode", "TxtStgroupdes", "T-SG", "Drinks", "Stgroupcode", "Frm_seekstgroupcode")
    End Sub

    <Fact>
    Public Sub Brand_is_added_and_found()
        AddAndFind(Of SolveBex.Frm_brandcode)("TxtBrandcode", "TxtBranddes", "T-B", "Acme", "Brandcode", "Frm_seekbrandcode")
    End Sub

    <Fact>
    Public Sub Colour_is_added_and_found()
        AddAndFind(Of SolveBex.Frm_colorcode)("TxtColorcode", "TxtColordes", "T-C", "Red", "Colorcode", "Frm_seekcolorcode")
    End Sub

    <Fact>
    Public Sub Class_is_added_and_found()
        AddAndFind(Of SolveBex.Frm_classcode)("TxtClasscode", "TxtClassdes", "T-K", "Model 2", "Classcode", "Frm_seekclasscode")
    End Sub

    <Fact>
    Public Sub Project_is_added_and_found()
        AddAndFind(Of SolveBex.Frm_projectcode)("TxtProjectcode", "TxtProjectdes", "T-PJ", "New branch", "Projectcode", "Frm_seekprojectcode")
    End Sub

    <Fact>
    Public Sub Open_reason_is_added_and_found()
        AddAndFind(Of SolveBex.Frm_opencode)("TxtOpencode", "TxtOpendes", "T-O", "Damaged", "Opencode", "Frm_seekopencode")
    End Sub

    <Fact>
    Public Sub Round_is_added_and_found()
        ' Round codes have no description box. The begin time "08:00:00" stands in as the second
        ' field, so the round form must show that text unchanged after the seek.
        AddAndFind(Of SolveBex.Frm_roundcode)("TxtRoundcode", "TxtRoundbegin", "T-R", "08:00:00", "Roundcode", "Frm_seekroundcode")
    End Sub

    ' ---- branches and the basic-code report ----

    <Fact>
    Public Sub Branches_are_added_with_their_store_and_another_with_its_company_numbering_and_admin()
        ' Branch 00's store is location 00, which other tests' rows may use: its description is
        ' put back afterwards.
        Dim oldDes = Db.Scalar("Select Locationdes From Locationcode Where Locationcode='00'")
        Db.Exec("Delete From Branchcode Where BranchNo In ('00', '07')")
        Db.Exec("Delete From Locationcode Where Locationcode In ('00', '07')")
        For Each t In {"Company", "Docno", "Usercode"}
            Db.Exec("Delete From " & t & " Where BranchNo='07'")
        Next
        M.myLanguage = "EN"
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_branchcode)()
        For Each b In {"00 Head office", "07 North"}
            ' CInt of the first two characters gives the combo index: "07 North" selects index 7.
            ' The branch combo's items must therefore run from 00 upward with no gaps.
            Ctl(f, "ComboBranchNo").SelectedIndex = CInt(b.Substring(0, 2))
            ' Substring(3) skips the two digits and the space, so "07 North" yields the name
            ' "North".
            Ctl(f, "TxtBranchname").Text = b.Substring(3)
            Ui.Invoke(f, "BtnAdd_Click", Nothing, EventArgs.Empty)
        Next
        Assert.Empty(Ui.Messages)
        Assert.Equal("Head office", Db.Scalar("Select Branchname From Branchcode Where BranchNo='00'"))
        Assert.Equal("Store Head office", Db.Scalar("Select Locationdes From Locationcode Where Locationcode='00'"))
        ' Location 00 is restored only when it had a description before the test. If it did not
        ' exist, it keeps "Store Head office".
        If oldDes IsNot Nothing Then Db.Exec("Update Locationcode Set Locationdes=@p0 Where Locationcode='00'", oldDes)
        ' A branch other than 00 gets its company row, numbering and admin user.
        Assert.Equal("Store North", Db.Scalar("Select Locationdes From Locationcode Where Locationcode='07'"))
        Assert.Equal("00007", Db.Scalar("Select Companybranchcode From Company Where BranchNo='07'"))
        Assert.Equal("SA", Db.Scalar("Select Saledocref From Docno Where BranchNo='07'"))
        ' The admin user of branch 07 is expected under the code UC07-00001 with Prguser set to Y.
        Assert.Equal("07", Db.Scalar("Select BranchNo From Usercode Where Usercode='UC07-00001' And Prguser='Y'"))
        ' Deleting it takes its store, company row, numbering and users with it.
        Ctl(f, "ComboBranchNo").SelectedIndex = 7
        Ui.Invoke(f, "BtnDelete_Click", Nothing, EventArgs.Empty)
        Assert.Empty(Ui.Messages)
        ' The five counts are added into one number, so the single assertion passes only when
        ' every table has no row left for branch 07.
        Assert.Equal(0L, CLng(Db.Scalar("Select (Select Count(*) From Branchcode Where BranchNo='07') + (Select Count(*) From Locationcode Where Locationcode='07') + (Select Count(*) From Company Where BranchNo='07') + (Select Count(*) From Docno Where BranchNo='07') + (Select Count(*) From Usercode Where BranchNo='07')")))
    End Sub

    <Fact>
    Public Sub Customer_list_is_printed_for_a_range()
        Db.Exec("Insert Into Arcode (Arcode, Arname) Values ('T-A1', 'First'), ('T-A2', 'Second'), ('T-A3', 'Third')")
        Dim f = Open(Of SolveBex.Frm_repbasiccode)()
        Ctl(f, "RadioButton1").Checked = True
        ' The range T-A1 to T-A2 includes both ends. T-A3 lies just past the end, so "Third" must
        ' be absent.
        Ctl(f, "TxtMultibegin").Text = "T-A1"
        Ctl(f, "TxtMultiend").Text = "T-A2"
        Dim shown = Printed(f, Sub() Ui.Invoke(f, "PrintData", "P"))
        Assert.Contains("First", shown)
        Assert.Contains("Second", shown)
        Assert.DoesNotContain("Third", shown)
    End Sub

    <Fact>
    Public Sub Member_cards_are_printed_for_a_customer_group()
        Db.Exec("Insert Into Argroupcode (Argroupcode, Argroupdes) Values ('T-G9', 'Members')")
        Db.Exec("Insert Into Arcode (Arcode, Arname, Argroupcode, Armember) Values ('T-A4', 'In group', 'T-G9', 'Y'), ('T-A5', 'Other group', '', 'Y')")
        Dim f = Open(Of SolveBex.Frm_repbasiccode)()
        Ctl(f, "RadioButton5").Checked = True
        ' The combo items read as "code = description", so T-G9's item is "T-G9 = Members". Only
        ' the member whose Argroupcode is T-G9 is expected on the cards.
        Ctl(f, "ComboArgroupcode").SelectedItem = "T-G9 = Members"
        Dim shown = Printed(f, Sub() Ui.Invoke(f, "PrintData", "P"))
        Assert.Contains("In group", shown)
        Assert.DoesNotContain("Other group", shown)
    End Sub
    <Fact>
    Public Sub Menu_entries_open_the_code_forms()
        Ui.Answer()
        Dim main As New SolveBex.Frm_main
        ' The status text is set before any menu entry is clicked. Each handler below then runs
        ' with this status in place.
        Ctl(main, "DataStatus").Text = "C-Database Status"
        For Each entry In {"mnuArgroupcode", "mnuApgroupcode", "mnuLocationcode", "mnuStgroupcode", "mnuBrandcode", "mnuColorcode", "mnuClasscode", "mnuRoundcode", "mnuPersoncode", "mnuProjectcode", "mnuOpencode", "ToolsBtnRepBasiccode", "mnuBranchcode"}
            Ui.Invoke(main, entry & "_Click", Nothing, EventArgs.Empty)
        Next
        Assert.Empty(Ui.Messages)
        ' The expected names follow the click order exactly. Each entry must open exactly one
        ' child form, and in the same order, or the array comparison fails.
        Assert.Equal({"Frm_argroupcode", "Frm_apgroupcode", "Frm_locationcode", "Frm_stgroupcode", "Frm_brandcode", "Frm_colorcode", "Frm_classcode", "Frm_roundcode", "Frm_personcode", "Frm_projectcode", "Frm_opencode", "Frm_repbasiccode", "Frm_branchcode"},
                     main.MdiChildren.Select(Function(c) c.Name).ToArray())
        ' The main form is closed here directly, since it was built with New rather than through
        ' Open.
        main.Close()
    End Sub
End Class
