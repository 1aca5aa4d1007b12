' Sets up the main form when it loads: it sizes the form to the primary screen, assigns default
' company, tax, numbering and user values to shared fields, then reads the edition and option
' files, which may replace those values. Language, edition, version and form size then decide
' which report folder, flag image, help items, ribbon tabs and buttons are shown.
' ReadProgramOptionFile must run before SetLanguage and the visibility checks, because it sets
' myLanguage, myFormSize and the branch values they use. SetFormMin and SetFormMax switch between
' a fixed-size window and one that fills the screen.
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Defaults are assigned before the option files are read, so any key found in
    ''' ProgramOption.txt (comports, language, branch and so on) overwrites the value set here.
    ''' </summary>
    Private Sub Frm_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetForm()
        myCompanyName = "Example Company Ltd."
        myCompanySName = "EC"
        myCompanyBranchcode = ""
        myCompanyAddr1 = "เลขที่ 1 หมู่ 1 ตำบล ตัวอย่าง"
        myCompanyAddr2 = "อำเภอ ตัวอย่าง จังหวัดตัวอย่าง 10000"
        myCompanyTel = "000-000000"
        myCompanyFax = "000-000001"
        myCompanyMail = "info@company.example"
        myCompanyWeb = "http://www.company.example"
        myCompanyTax = "0000000000000"
        myCompanyReg = "0000000000000"
        mySetTax = "1"
        myTaxrate = 7
        myRunDoc = "Y"
        myRunDigit = "5"
        myClearText = "Y"
        myFormcolor = "1"
        mySeekauto = "Y"
        myLogclear = 15
        myUserCode = "001"
        myUserName = "Admin"
        myCashdrawerComport = ""
        myDisplayComport = ""

        UserStatus.Text = ""
        AccountLinkStatus.Text = ""
        ReadEdition()
        ' The edition "L" background image is optional: if the file is missing or unreadable, the
        ' empty Catch leaves the designer background in place.
        If myEdition = "L" Then
            Try
                Dim FileName As String = Application.StartupPath & "\Language\Frm_colors.ns"
                Me.BackgroundImage = Image.FromFile(FileName)
            Catch
            End Try
        End If

        ' Order matters here: SetLanguage reads myLanguage from the program options, and
        ' CreateFile and ReadFile use myXFile only after SetFilepath has run.
        ReadDatabaseOptionFile()
        ReadProgramOptionFile()
        SetLanguage()
        SetEdition()
        SetFilepath()
        CreateFile(myXFile)
        ReadFile(myXFile)
        ' Removes leftover Img*.jpg files from the startup folder and from every subfolder below
        ' it.
        DeleteFilesFromFolder(Application.StartupPath & "\")
        ' Version "SS" is always Thai, so the language switch is hidden. ReadProgramOptionFile
        ' already forced TH before SetLanguage ran.
        If myVersion = "SS" Then
            myLanguage = "TH"
            ControlBtnLang.Visible = False
        Else
            ControlBtnLang.Visible = True
        End If

        If myLanguage = "TH" Then
            ControlBtnHelp.Visible = True
            ButtonItemHelp.Visible = True
        Else
            ControlBtnHelp.Visible = False
            ButtonItemHelp.Visible = False
        End If

        ' Only "FHD" shows the four extra buttons; any other size leaves their visibility as the
        ' designer set it.
        If myFormSize = "FHD" Then
            BtnQ6.Visible = True
            BtnQ7.Visible = True
            BtnQ8.Visible = True
            BtnQ9.Visible = True
        End If

        ButtonItemUnregis.Visible = False
        ToolsBtnStockprocess.Visible = False
        ' The login timer starts only when myUnregis is "N", so its first tick comes about two
        ' seconds after load.
        If myUnregis = "N" Then
            TimerLogin.Interval = 2000
            TimerLogin.Enabled = True
        End If
        MainRibbonControl.Focus()
        MainRibbonControl.SelectFirstVisibleRibbonTab()
    End Sub

    Private Sub SetForm()
        ' Takes four characters from position 18 and trims them. For "Microsoft Windows 11 Pro"
        ' this gives " 11 ", which trims to "11".
        Dim mySize As String = Trim(Mid(My.Computer.Info.OSFullName, 18, 4))
        Dim myWidth As Integer
        Dim myHeight As Integer
        myWidth = Screen.PrimaryScreen.Bounds.Width
        myHeight = Screen.PrimaryScreen.Bounds.Height
        Me.Width = myWidth
        ' Screens taller than 768 px leave a strip at the bottom: 48 px when the OS check gives
        ' "11", otherwise 38 px. For example, 1080 becomes 1032 on Windows 11. Screens 768 px tall
        ' or less get the full height.
        If myHeight > 768 Then
            If mySize = "11" Then
                Me.Height = myHeight - 48
            Else
                Me.Height = myHeight - 38
            End If
        Else
            Me.Height = myHeight
        End If
        ' Screens 1024 px wide or narrower hide the ExplorerBar and reset myScreenX to 0.
        If myWidth < 1025 Then
            ExplorerBar.Visible = False
            myScreenX = 0
        Else
            ExplorerBar.Visible = True
        End If
        Me.Location = New Point(0, 0)
    End Sub

    ''' <summary>
    ''' On screens taller than 768 px the form gets a fixed 1152×775 size, offset by a quarter of
    ''' the screen width and an eighth of its height. The "/" result is rounded to Integer, so
    ''' 1920×1080 gives a location of (480, 135). Smaller screens get the full screen at the origin.
    ''' </summary>
    Private Sub SetFormMin()
        Dim myWidth As Integer
        Dim myHeight As Integer
        Dim x As Integer
        Dim y As Integer
        myWidth = Screen.PrimaryScreen.Bounds.Width
        myHeight = Screen.PrimaryScreen.Bounds.Height
        If myHeight > 768 Then
            myWidth = 1152
            myHeight = 775
            Me.Width = myWidth
            Me.Height = myHeight
            x = Screen.PrimaryScreen.Bounds.Width
            y = Screen.PrimaryScreen.Bounds.Height
            Me.Location = New Point(x / 4, y / 8)
        Else
            Me.Width = myWidth
            Me.Height = myHeight
            Me.Location = New Point(0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same height rule as SetForm, but sets StartPosition to Manual and leaves the
    ''' ExplorerBar alone.
    ''' </summary>
    Private Sub SetFormMax()
        Dim myWidth As Integer
        Dim myHeight As Integer
        Dim mySize As String = Trim(Mid(My.Computer.Info.OSFullName, 18, 4))
        myWidth = Screen.PrimaryScreen.Bounds.Width
        myHeight = Screen.PrimaryScreen.Bounds.Height
        Me.Width = myWidth

        If myHeight > 768 Then
            If mySize = "11" Then
                Me.Height = myHeight - 48
            Else
                Me.Height = myHeight - 38
            End If
        Else
            Me.Height = myHeight
            Me.Width = myWidth
        End If
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(0, 0)
    End Sub

    ''' <summary>
    ''' Any exception, such as a locked file, ends the whole recursive walk silently, and files not
    ''' yet reached stay in place.
    ''' </summary>
    Private Sub DeleteFilesFromFolder(ByVal Folder As String)
        Try
            If System.IO.Directory.Exists(Folder) Then
                For Each FileName As String In System.IO.Directory.GetFiles(Folder, "Img*.jpg")
                    System.IO.File.Delete(FileName)
                Next
                For Each FolderName As String In System.IO.Directory.GetDirectories(Folder)
                    DeleteFilesFromFolder(FolderName)
                Next
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Reads "key=value" lines. If the file is missing, Exit Sub also skips the branch reset and
    ''' the SS check below, so the earlier defaults remain.
    ''' </summary>
    Private Sub ReadProgramOptionFile()
        Try
            Dim FileName As String
            Dim myData As String
            Dim Arr() As String
            Dim myType As String
            Dim myVal As String

            FileName = Application.StartupPath & "\ProgramOption.txt"
            If Not System.IO.File.Exists(FileName) Then
                Exit Sub
            Else
                Using Sr As System.IO.StreamReader = System.IO.File.OpenText(FileName)
                    myData = Sr.ReadLine
                    Do Until myData Is Nothing
                        ' A line with no "=" matches no setting and is skipped. A value holding a
                        ' further "=" keeps only the text before it.
                        Arr = Split(myData, "=")
                        ' Keys are matched case-sensitively after trimming. For example, "FormSize
                        ' = FHD" sets myFormSize to "FHD", and unknown keys are ignored.
                        myType = Trim(Arr(0))
                        myVal = ""
                        If UBound(Arr) >= 1 Then myVal = Trim(Arr(1)) Else myType = ""
                        If myType = "Language" Then
                            myLanguage = myVal
                        End If
                        If myType = "MachineNo" Then
                            myMachineNo = myVal
                        End If
                        If myType = "Locationcode" Then
                            myLocationcode = myVal
                        End If
                        If myType = "CashdrawerComport" Then
                            myCashdrawerComport = myVal
                        End If
                        If myType = "DisplayComport" Then
                            myDisplayComport = myVal
                        End If
                        If myType = "Sameuser" Then
                            mySameuser = myVal
                        End If
                        If myType = "SmartcardTime" Then
                            mySmartcardTime = myVal
                        End If
                        If myType = "BranchNo" Then
                            myBranchNo = myVal
                        End If
                        If myType = "BranchName" Then
                            myBranchName = myVal
                        End If
                        If myType = "Runsametaxdoc" Then
                            myRunsametaxdoc = myVal
                        End If
                        If myType = "CusDisplay" Then
                            myCusDisplay = myVal
                        End If
                        If myType = "CusDisplayIP" Then
                            myCusDisplayIPAddress = myVal
                        End If
                        If myType = "FormSize" Then
                            myFormSize = myVal
                        End If
                        myData = Sr.ReadLine
                        ' Reading stops at the first blank line after the first. Strings.Trim
                        ' turns Nothing into "", so reaching end of file also leaves the loop
                        ' here.
                        If Trim(myData).Length = 0 Then
                            Exit Do
                        End If
                    Loop
                    Sr.Close()
                    ' With branch working on, the branch is appended to the title, for example "[
                    ' 01 : Main ]". Otherwise the branch values read from the file are discarded
                    ' and replaced by "00", an empty name and Runsametaxdoc "Y".
                    If myWorkBranch = "Y" Then
                        Me.Text = Trim(Me.Text) & " [ " & myBranchNo & " : " & myBranchName & " ]"
                    Else
                        myBranchNo = "00"
                        myBranchName = ""
                        myRunsametaxdoc = "Y"
                    End If
                End Using
            End If

            ' The empty Catch keeps every value assigned before an error, and the rest of the file
            ' is skipped.
            If myVersion = "SS" Then
                myLanguage = "TH"
            End If
        Catch
        End Try
    End Sub

    Private Sub SetLanguage()
        ' A language other than TH, EN or OT leaves the report path and flag image unchanged, but
        ' the language file is still read. The flag's path is joined with Path.Combine, since
        ' Image.FromFile takes no backslashes under Mono.
        If myLanguage = "TH" Then
            myReportPath = Application.StartupPath & "\ReportsTH"
            ControlBtnLang.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Language", "th.png"))
        End If

        If myLanguage = "EN" Then
            myReportPath = Application.StartupPath & "\ReportsEN"
            ControlBtnLang.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Language", "us.png"))
        End If
        If myLanguage = "OT" Then
            myReportPath = Application.StartupPath & "\ReportsOT"
            ControlBtnLang.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Language", "ot.png"))
        End If
        ReadLanguageFile()
    End Sub

    Private Sub SetEdition()
        ' The branch code menu is always hidden. Edition "L" also hides two ribbon tabs and the
        ' admin tools, and moves the stock report button to (347, 1) to fill the gap. Edition "E"
        ' hides only the location code menu, and other editions keep the designer settings.
        mnuBranchcode.Visible = False
        If myEdition = "L" Then
            RibbonTabItem5.Visible = False
            RibbonTabItem6.Visible = False
            ToolsBtnPermit.Visible = False
            ToolsBtnProgramlog.Visible = False
            ToolsBtnDBConfig.Visible = False
            ToolsBtnSet.Visible = False
            ToolsBtnTransfer.Visible = False
            mnuLocationcode.Visible = False
            mnuRepStset.Visible = False
            mnuRepTransfers.Visible = False
            mnuUpdatestock.Visible = False
            mnuAdjustprice.Visible = False
            ToolsBtnRepstock.Location = New Point(347, 1)
        End If

        If myEdition = "E" Then
            mnuLocationcode.Visible = False
        End If
    End Sub
End Class
