Imports System.Reflection
Imports M = SolveBex.myModule

' Company settings, document numbers, the accounting link, import/export, backup, language, About
' and the calculator of SolveBex, driven through the forms' own code against the database named
' by BEX_DB (its accounting database is BEX_DB & "_acc", db/setup.sh). A test that changes the
' Company or Docno row or an option file puts it back; each closes only the forms it opened.
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' Every form a test opens through Open or Main, plus the login form and the MDI children it
    ''' collects, goes here so that Dispose can close them even when an assertion fails.
    ''' </summary>
    Private ReadOnly mOpened As New List(Of Form)
    ''' <summary>
    ''' The folder where ProgramOption.txt and AccountDatabaseOption.txt are read and written.
    ''' </summary>
    Private ReadOnly mDir As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' The text of ProgramOption.txt as it was when the test started; Dispose writes it back, so
    ''' the language switch cannot carry over to later tests.
    ''' </summary>
    Private ReadOnly mProgramOption As String

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from these globals;
    ''' UseTestDatabase runs first because the connection string below uses Db.Name.
    ''' </summary>
    Public Sub New()
        Db.UseTestDatabase()
        ' The state a login leaves (Frm_main's start and Frm_login's SetCompany).
        M.myDatabasetype = 2
        M.myStrConn = "Server=127.0.0.1;Port=3306;Database=" & Db.Name & ";Uid=bex;Pwd=bexpass;"
        M.myUserCode = "001"
        M.myUserName = "Admin"
        M.myActivate = "N"
        M.myFormSize = "ORG"
        M.myLanguage = "TH"
        M.myBranchNo = "00"
        M.myWorkBranch = "N"
        M.myLinkaccount = "0"
        M.myAccStrConn = "N"
        M.myFormParameterStrA = ""
        ' If ProgramOption.txt is missing, ReadAllText throws and the test fails before it starts.
        mProgramOption = IO.File.ReadAllText(IO.Path.Combine(mDir, "ProgramOption.txt"))
    End Sub

    ''' <summary>
    ''' Forms are closed before the option file is written back; the three globals reset here are
    ''' the ones the language and accounting tests change.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In mOpened
            If Not f.IsDisposed Then f.Close()
        Next
        IO.File.WriteAllText(IO.Path.Combine(mDir, "ProgramOption.txt"), mProgramOption)
        M.myLanguage = "TH"
        M.myLinkaccount = "0"
        M.myAccStrConn = "N"
    End Sub

    ''' <summary>
    ''' The New constraint lets the form be built generically. It is registered before Show, so it
    ''' is closed even if Show throws. DoEvents lets the messages queued by showing it run before
    ''' the test reads or sets its controls.
    ''' </summary>
    Private Function Open(Of T As {Form, New})() As T
        Dim f As New T
        mOpened.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' The main window as a login leaves it, not shown (its menu handlers open the screens).
    Private Function Main() As SolveBex.Frm_main
        Dim f As New SolveBex.Frm_main
        mOpened.Add(f)
        ' The status label gets the text a MySQL login leaves there.
        Ctl(f, "DataStatus").Text = "C-Database Status : MySQL"
        Return f
    End Function

    ' Answers Mono's file dialog (Open or Save) of a window the code opened: types the path and
    ' presses its Open/Save button.
    Private Shared Function ChooseFile(path As String) As Func(Of Form, Boolean)
        ' The handler acts only when the window's owner field holds a FileDialog and returns True
        ' after clicking. For any other window it returns False and touches nothing.
        Return Function(w)
                   ' owner, fileNameComboBox and openSaveButton are private fields of Mono's
                   ' dialog classes, read by reflection; if those internals are renamed, the
                   ' lookup yields Nothing.
                   Dim owner = FieldOf(w, "owner")
                   If TypeOf owner IsNot FileDialog Then Return False
                   CType(FieldOf(owner, "fileNameComboBox"), Control).Text = path
                   CType(FieldOf(owner, "openSaveButton"), Button).PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' GetField does not return private fields declared on a base class, so the loop walks up
    ''' BaseType until some type declares the name. It returns Nothing when none does; a Nothing
    ''' argument throws at GetType.
    ''' </summary>
    Private Shared Function FieldOf(o As Object, name As String) As Object
        Dim t = o.GetType()
        Do While t IsNot Nothing
            Dim fi = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    <Fact>
    Public Sub Settings_screens_open_from_their_menu_entries()
        Ui.Answer()
        Dim f = Main()
        ' These four screens open through their menu items' Click; the other four are reachable
        ' only through toolbar handlers, which are invoked by name with the main form as sender.
        For Each entry In {"mnuSetaccount", "mnuImportData", "mnuExportdata", "mnuAccDBConnect"}
            Ctl(f, entry).RaiseClick()
        Next
        For Each handler In {"ToolsBtnCompany_Click", "ToolsBtnDocno_Click", "ButtonItemAbout_Click", "ButtonItemCal_Click"}
            Ui.Invoke(f, handler, f, EventArgs.Empty)
        Next
        Application.DoEvents()
        ' The children are registered before the assertions so Dispose closes them whatever the
        ' outcome.
        mOpened.AddRange(f.MdiChildren)
        ' Sorting the names makes the opening order irrelevant, while the array comparison still
        ' demands exactly these eight windows with no extra or repeated one.
        Dim opened = f.MdiChildren.Select(Function(c) c.Name).OrderBy(Function(n) n).ToArray()
        Assert.Equal({"Frm_about", "Frm_accdatalogin", "Frm_calculator", "Frm_company", "Frm_docno", "Frm_exportdata", "Frm_importdata", "Frm_setaccount"}, opened)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub Company_settings_are_saved_and_used_at_the_next_login()
        ' The old values are captured before Try so that Finally can restore them whatever fails
        ' in between.
        Dim before = Db.Scalar("Select Concat_ws('|', Companyname, Taxrate, Runningdigit, Settax) From Company Where BranchNo='00'")
        Try
            Ui.Answer()
            Dim f = Open(Of SolveBex.Frm_company)()
            Ctl(f, "TxtCompanyname").Text = "T-Settings Company"
            Ctl(f, "TxtTaxrate").Value = 10D
            Ctl(f, "ComboRunningdigit").Text = "6"
            ' Index 1 of the combo is stored as Settax 2, as the expected row shows, and the tax
            ' rate 10 reads back as 10.00.
            Ctl(f, "ComboSettax").SelectedIndex = 1
            Ui.Invoke(f, "SaveData")
            ' A successful SaveData closes the form.
            Assert.True(f.IsDisposed)
            Assert.Equal("T-Settings Company|10.00|6|2", Db.Scalar("Select Concat_ws('|', Companyname, Taxrate, Runningdigit, Settax) From Company Where BranchNo='00'"))
            ' The next login reads them into the globals.
            M.myCompanyName = "" : M.myTaxrate = 0 : M.myRunDigit = "" : M.mySetTax = ""
            ' The globals cleared just above prove that SetCompany reads the saved row rather than
            ' leftover values.
            Dim login As New SolveBex.Frm_login
            mOpened.Add(login)
            Ui.Invoke(login, "SetCompany")
            Assert.Equal("T-Settings Company", M.myCompanyName)
            Assert.Equal(10D, M.myTaxrate)
            Assert.Equal("6", M.myRunDigit)
            Assert.Equal("2", M.mySetTax)
        Finally
            ' The split order follows the Concat_ws column order: name, tax rate, running digit,
            ' tax setting.
            Dim v = CStr(before).Split("|"c)
            Db.Exec("Update Company Set Companyname=@p0, Taxrate=@p1, Runningdigit=@p2, Settax=@p3 Where BranchNo='00'", v(0), v(1), v(2), v(3))
            M.myRunDigit = v(2) : M.myTaxrate = CDec(v(1)) : M.mySetTax = v(3) : M.myCompanyName = v(0)
        End Try
    End Sub

    ' Seek's dialog cancelled: the box keeps its report file.
    <Fact>
    Public Sub Cancelled_report_file_choice_keeps_the_file()
        Ui.Answer(Function(w)
                      Dim owner = FieldOf(w, "owner")
                      If TypeOf owner IsNot FileDialog Then Return False
                      ' Pressing the dialog's cancel button stands for the user cancelling the
                      ' choice of file.
                      CType(FieldOf(owner, "cancelButton"), Button).PerformClick()
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_company)()
        Ctl(f, "TxtBilltaxfile1").Text = "Rep_billtax.mrt"
        Ui.Invoke(f, "BtnSeekBilltaxfile1_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Rep_billtax.mrt", Ctl(f, "TxtBilltaxfile1").Text)
    End Sub

    <Fact>
    Public Sub Document_number_prefixes_and_running_numbers_are_set()
        Dim before = CStr(Db.Scalar("Select Concat_ws('|', Stcoderef, Stcoderun, Podocref, Podocrun) From Docno Where BranchNo='00'")).Split("|"c)
        Try
            Ui.Answer()
            Dim f = Open(Of SolveBex.Frm_docno)()
            ' The form must load the current prefix from the Docno row before anything is changed.
            Assert.Equal(before(0), Ctl(f, "TxtStcoderef").Text)
            Ctl(f, "TxtStcoderef").Text = "TS"
            Ctl(f, "TxtStcoderun").Value = 42D
            Ctl(f, "TxtPodocref").Text = "TPO"
            Ctl(f, "TxtPodocrun").Value = 7D
            Ui.Invoke(f, "SaveData")
            Assert.Equal("TS|42|TPO|7", Db.Scalar("Select Concat_ws('|', Stcoderef, Stcoderun, Podocref, Podocrun) From Docno Where BranchNo='00'"))
        Finally
            ' The four saved values are written back in the order they were selected.
            Db.Exec("Update Docno Set Stcoderef=@p0, Stcoderun=@p1, Podocref=@p2, Podocrun=@p3 Where BranchNo='00'", before(0), before(1), before(2), before(3))
        End Try
    End Sub

    ' The lite edition hides nine rows; the three left move up to the top rows.
    <Fact>
    Public Sub Lite_edition_shows_its_document_rows_at_the_top()
        Dim before = M.myEdition
        ' The edition is set before the form opens because the row layout is checked right after
        ' loading; Finally puts the old edition back.
        M.myEdition = "L"
        Try
            Ui.Answer()
            Dim f = Open(Of SolveBex.Frm_docno)()
            ' Each label sits 1 or 2 pixels below its box: labels at 24, 49 and 75, boxes at 22,
            ' 48 and 74.
            Assert.Equal({24, 49, 75}, {CInt(Ctl(f, "LbRecvother").Top), CInt(Ctl(f, "LbOpen").Top), CInt(Ctl(f, "LbHoldtax").Top)})
            Assert.Equal({22, 48, 74}, {CInt(Ctl(f, "TxtRecvotherdocrun").Top), CInt(Ctl(f, "TxtOpendocrun").Top), CInt(Ctl(f, "TxtHoldtaxdocrun").Top)})
        Finally
            M.myEdition = before
        End Try
    End Sub

    <Fact>
    Public Sub Accounting_link_and_accounts_are_set()
        ' Frm_accdatalogin's SaveData writes this file; Finally deletes it so later tests find no
        ' accounting connection.
        Dim file = IO.Path.Combine(mDir, "AccountDatabaseOption.txt")
        Try
            Ui.Answer()
            ' The connection to the accounting program's database.
            Dim d = Open(Of SolveBex.Frm_accdatalogin)()
            Ctl(d, "ComboDatabasetype").SelectedIndex = 2
            Ctl(d, "TxtServer").Text = "127.0.0.1"
            Ctl(d, "TxtDatabase").Text = Db.Name & "_acc"
            Ctl(d, "TxtLogin").Text = "bex"
            Ctl(d, "TxtPassword").Text = "bexpass"
            Ui.Invoke(d, "SaveData")
            ' The fourth line (index 3) of the option file holds the database name typed into
            ' TxtDatabase.
            Assert.Equal(Db.Name & "_acc", IO.File.ReadAllLines(file)(3))
            ' The login connects it when the company links to accounting.
            M.myLinkaccount = "2"
            Dim f = Main()
            f.ConnectAccountDB()
            Assert.StartsWith("Accounting Connect : OK", Ctl(f, "AccountLinkStatus").Text)
            ' The accounts, picked from the accounting database's chart.
            Dim s = Open(Of SolveBex.Frm_setaccount)()
            Ctl(s, "TxtSeekacccode").Text = "Sales tax"
            ' The search fills the grid from the accounting chart, and the grid click copies the
            ' picked code into the sales tax box.
            Ui.Invoke(s, "BtnSeekacccode_Click", Nothing, EventArgs.Empty)
            Ui.Invoke(s, "GridViewSeekacccode_Click", Nothing, EventArgs.Empty)
            Assert.Equal("2105-00", Ctl(s, "TxtSaletaxacc").Text)
            Ctl(s, "TxtCashacc").Text = "1101-00"
            Ui.Invoke(s, "SaveData")
            ' Setaccount is read with no Where clause, and Finally empties the table.
            Assert.Equal("2105-00|1101-00", Db.Scalar("Select Concat_ws('|', Saletaxacc, Cashacc) From Setaccount"))
            ' No message may begin with the form's own error text.
            Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith(CStr(Ui.Member(s, "mErrorMsg"))))
        Finally
            IO.File.Delete(file)
            Db.Exec("Delete From Setaccount")
        End Try
    End Sub

    <Fact>
    Public Sub Codes_and_items_are_exported_to_xlsx_and_imported_back()
        ' A Guid in N format (32 hex digits, no hyphens) gives each run its own file.
        Dim xlsx = IO.Path.Combine(IO.Path.GetTempPath(), "settings-export-" & Guid.NewGuid().ToString("N") & ".xlsx")
        ' Rows left by an interrupted run are removed before inserting, so the inserts cannot
        ' collide.
        Db.Exec("Delete From Stcodemain Where Stcode='T-EXP1'")
        Db.Exec("Delete From Stgroupcode Where Stgroupcode='T-EXPG'")
        Db.Exec("Insert Into Stgroupcode (Stgroupcode, Stgroupdes) Values ('T-EXPG', 'Export group')")
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode) Values ('T-EXP1', 'Exported item', 'T-EXPG')")
        Try
            ' The same handler answers the save dialog with the temporary path.
            Ui.Answer(ChooseFile(xlsx))
            Dim ex = Open(Of SolveBex.Frm_exportdata)()
            Ctl(ex, "ChbSt").Checked = True
            Ui.Invoke(ex, "BtnSelect_Click", Nothing, EventArgs.Empty)
            Ui.Invoke(ex, "SaveData")
            Assert.True(IO.File.Exists(xlsx), String.Join(" / ", Ui.Messages))
            ' Into a database without them.
            Db.Exec("Delete From Stcodemain Where Stcode='T-EXP1'")
            Db.Exec("Delete From Stgroupcode Where Stgroupcode='T-EXPG'")
            ' A new handler answers the open dialog of the import screen with the same file.
            Ui.Answer(ChooseFile(xlsx))
            Dim im = Open(Of SolveBex.Frm_importdata)()
            Ctl(im, "ChbSt").Checked = True
            Ui.Invoke(im, "BtnFilePath_Click", Nothing, EventArgs.Empty)
            Assert.Equal(xlsx, Ctl(im, "TxtSelectcode").Text)
            Ui.Invoke(im, "SaveData")
            Assert.Equal("Exported item", Db.Scalar("Select Stdes From Stcodemain Where Stcode='T-EXP1'"))
            Assert.Equal("Export group", Db.Scalar("Select Stgroupdes From Stgroupcode Where Stgroupcode='T-EXPG'"))
        Finally
            IO.File.Delete(xlsx)
        End Try
    End Sub

    <Fact>
    Public Sub Import_refuses_a_file_that_is_not_xlsx()
        ' The file holds comma-separated text under a .txt name; choosing it must produce the
        ' form's error message.
        Dim txt = IO.Path.Combine(IO.Path.GetTempPath(), "settings-import-" & Guid.NewGuid().ToString("N") & ".txt")
        IO.File.WriteAllText(txt, "Stcode,Stdes")
        Try
            Ui.Answer(ChooseFile(txt))
            Dim im = Open(Of SolveBex.Frm_importdata)()
            Ctl(im, "ChbSt").Checked = True
            Ui.Invoke(im, "BtnFilePath_Click", Nothing, EventArgs.Empty)
            Dim msg = CStr(Ui.Member(im, "mErrorMsg"))
            Assert.Contains(Ui.Messages, Function(m) m.StartsWith(msg))
        Finally
            IO.File.Delete(txt)
        End Try
    End Sub

    ' 53 customers that are there already: each is logged as a duplicate, and past the limit of
    ' logged entries the import warns once and stops.
    <Fact>
    Public Sub Import_stops_once_past_its_error_limit()
        ' Codes run T-IMP01 to T-IMP53; the "00" format keeps them two digits, and every one
        ' already exists before the import.
        Db.Exec("Delete From Arcode Where Arcode Like 'T-IMP%'")
        For n = 1 To 53
            Db.Exec("Insert Into Arcode (Arcode, Arname) Values (@p0, @p1)", "T-IMP" & n.ToString("00"), "Customer " & n)
        Next
        Try
            Ui.Answer()
            Dim im = Open(Of SolveBex.Frm_importdata)()
            Ctl(im, "ChbAr").Checked = True
            ' The rows go straight into the grid's DataTable instead of coming from a file, and a
            ' file name is put in the box as if one had been chosen.
            Dim rows = CType(CType(Ctl(im, "GridControlArcode"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
            For n = 1 To 53
                Dim r = rows.NewRow()
                r("Arcode") = "T-IMP" & n.ToString("00")
                r("Arname") = "Customer " & n
                rows.Rows.Add(r)
            Next
            Ctl(im, "TxtSelectcode").Text = "customers.xlsx"
            Ui.Invoke(im, "AddData")
            Dim limit = CStr(Ui.Member(im, "mErrorMsg2"))
            ' The limit warning appears once and is the last message, so the import stopped after
            ' warning.
            Assert.Equal(1, Ui.Messages.Where(Function(m) m = limit).Count())
            Assert.Equal(limit, Ui.LastMessage)
        Finally
            Db.Exec("Delete From Arcode Where Arcode Like 'T-IMP%'")
        End Try
    End Sub

    ' An item row with a cost (a number) and no barcode column: the apostrophes are still taken
    ' out of the text fields after them.
    <Fact>
    Public Sub Apostrophes_are_taken_out_of_every_text_field_of_an_imported_row()
        Ui.Answer()
        Dim im = Open(Of SolveBex.Frm_importdata)()
        Ctl(im, "ChbSt").Checked = True
        Dim rows = CType(CType(Ctl(im, "GridControlStcodemain"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
        Dim r = rows.NewRow()
        r("Stcode") = "T-Q1"
        r("Stdes") = "Bob's tea"
        r("Stdcost") = 5
        r("Stcount") = "pc's"
        rows.Rows.Add(r)
        ' Stdcost holds a number and there is no barcode value, yet both text fields that follow
        ' are cleaned.
        Ui.Invoke(im, "CheckReplacetoGridView")
        Assert.Equal("Bobs tea", CStr(r("Stdes")))
        Assert.Equal("pcs", CStr(r("Stcount")))
        Assert.Equal(5D, CDec(r("Stdcost")))
    End Sub

    <Fact>
    Public Sub Language_is_switched()
        Ui.Answer(Function(w)
                      ' Only the language window is answered: English is picked and saved.
                      If w.Name <> "Frm_setlanguage" Then Return False
                      Ctl(w, "RbtEN").Checked = True
                      Ctl(w, "BtnSave").PerformClick()
                      Return True
                  End Function)
        Dim f = Main()
        Ui.Invoke(f, "ControlBtnLang_Click", f, EventArgs.Empty)
        Assert.Equal("EN", M.myLanguage)
        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(mDir, "ProgramOption.txt"))
        ' The rewritten file must keep FormSize=ORG, set in the constructor, beside the new
        ' language.
        Assert.Contains("Language=EN", lines)
        Assert.Contains("FormSize=ORG", lines)
    End Sub

    <Fact>
    Public Sub About_and_calculator_are_shown()
        Ui.Answer()
        ' Edition E is shown as Enterprise.
        M.myEdition = "E"
        Dim a = Open(Of SolveBex.Frm_about)()
        Assert.Equal("Enterprise", Ctl(a, "LbEdition").Text)
        Dim c = Open(Of SolveBex.Frm_calculator)()
        Assert.True(CType(Ctl(c, "Calc"), Control).Visible)
        Assert.Empty(Ui.Messages)
    End Sub
    ' For MySQL (type 2) the menu entry hands the backup to the outside tool Backup\MySqlBackup.exe
    ' (its stand-in dumps the database into that folder; Frm_backup serves types 0 and 1 only, which
    ' this machine cannot have).
    <Fact>
    Public Sub Backup_for_MySQL_starts_the_outside_backup_tool()
        Ui.Answer()
        Dim folder = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Backup")
        ' Old dumps are deleted so the wait below can only be satisfied by a file from this run.
        For Each old In IO.Directory.GetFiles(folder, "*.sql")
            IO.File.Delete(old)
        Next
        Dim f = Main()
        Ctl(f, "mnuBackupdata").RaiseClick()
        ' The dump must be named after this database with a hyphen and must contain the Company
        ' table's CREATE TABLE, so a file whose text does not yet hold it keeps the wait going.
        Assert.True(Ui.WaitFor(Function() IO.Directory.GetFiles(folder, Db.Name & "-*.sql").Any(Function(x) IO.File.ReadAllText(x).Contains("CREATE TABLE `Company`")), 60000))
        ' No child window may open, so for type 2 the menu item does not show Frm_backup.
        Assert.Empty(f.MdiChildren)
        Assert.Empty(Ui.Messages)
    End Sub
End Class
