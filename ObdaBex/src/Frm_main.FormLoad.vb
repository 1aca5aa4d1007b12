' Sets up the main window when it loads by filling shared settings with fixed defaults, then
' running a fixed chain of setup routines that read option files and apply language, paths, screen
' and edition settings. Only after that chain does it show or hide controls based on the resulting
' language, edition and customer display settings. The sizing helpers fit the form to the primary
' screen, either across its full width at the origin or as a smaller frame offset from the corner.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Graphics
Imports System.Drawing.Printing
Imports System.Management
Imports System.Globalization
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    Public WithEvents AccountLinkStatus As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents DefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel

    Private Sub Frm_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myCompanyName = "Sample Systems Company"
        myCompanySName = "SC"
        myCompanyAddr1 = "เลขที่ 99/9 หมู่ 1 ตำบล ตัวอย่าง"
        myCompanyAddr2 = "อำเภอ ตัวอย่าง จังหวัดตัวอย่าง 10000"
        myCompanyTel = "000-000000"
        myCompanyFax = "000-000001"
        myCompanyMail = "info@sample-systems.example"
        myCompanyWeb = "http://www.sample-systems.example"
        myCompanyTax = "0000000000000"
        myCompanyReg = "0000000000000"
        mySetTax = "1"
        myPricetype = "A"
        myTaxrate = 7
        myRunDoc = "Y"
        myRunDigit = "5"
        myClearText = "Y"
        myFormcolor = "1"
        mySeekauto = "Y"
        myLogclear = 15
        myUserCode = "001"
        myUserName = "Admin"
        UserStatus.Text = ""
        ' The defaults above are assigned first and the option file reads follow, so the language
        ' and display checks further down see whatever values those calls leave behind.
        SetForm()
        ReadEdition()
        ReadDatabaseOptionFile()
        ReadProgramOptionFile()
        SetLanguage()
        SetFilepath()
        CreateFile(myXFile)
        ReadFile(myXFile)
        SetScreen()
        SetEdition()
        ' Edition "SS" forces Thai and hides the language toggle, so the help check below always
        ' finds "TH" and shows help for that edition.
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
        ' The login timer is started with a 2000 ms interval.
        TimerLogin.Interval = 2000
        TimerLogin.Enabled = True
        MainRibbonControl.Focus()
        MainRibbonControl.SelectFirstVisibleRibbonTab()
        ListDropsale.Items.Clear()
        AccountLinkStatus.Text = ""
        LabelPersoncode.Text = ""
        LabelPersonname.Text = ""
        LabelArpricetype.Text = ""
        LabelTaxtype.Text = ""
        LabelSaletype.Text = ""
        ClearText()
        ' There are three cases. "Text" shows only the ON picture and makes no connection. Any
        ' other value shows both pictures and connects, using either GetIPV4 for "Local" or the
        ' setting itself as the address. Any value other than "Y" hides both pictures.
        If myCusDisplay = "Y" Then
            If myCusDisplayIPAddress = "Text" Then
                PictureWinsockON.Visible = True
                PictureWinsockOFF.Visible = False
            Else
                PictureWinsockON.Visible = True
                PictureWinsockOFF.Visible = True
                If myCusDisplayIPAddress = "Local" Then
                    mIPAddress = GetIPV4()
                Else
                    mIPAddress = myCusDisplayIPAddress
                End If
                WinSockConnect()
            End If
        Else
            PictureWinsockON.Visible = False
            PictureWinsockOFF.Visible = False
        End If
        TxtInputdata.Text = ""
        TxtInputdata.Focus()
        ' Switches keyboard input to the English culture so typing into the focused input box
        ' starts in that layout.
        Dim MyLocale As CultureInfo = New CultureInfo("EN")
        InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(MyLocale)
    End Sub

    ''' <summary>
    ''' Uses the full screen width. Height is cut only when the screen is taller than 768: by 48 if
    ''' the four trimmed characters from position 18 of the OS name equal "11", otherwise by 38. A
    ''' 1080 screen therefore gives 1032 or 1042.
    ''' </summary>
    Private Sub SetForm()
        Dim versionx As String
        Dim myResolutionX As Integer
        Dim myResolutionY As Integer

        versionx = Trim(Mid(My.Computer.Info.OSFullName, 18, 4))

        myResolutionX = Screen.PrimaryScreen.Bounds.Width
        myResolutionY = Screen.PrimaryScreen.Bounds.Height
        Me.Width = myResolutionX
        If myResolutionY > 768 Then
            If versionx = "11" Then
                Me.Height = myResolutionY - 48
            Else
                Me.Height = myResolutionY - 38
            End If
        Else
            Me.Height = myResolutionY
        End If
        Me.Location = New System.Drawing.Point(0, 0)
    End Sub
    ''' <summary>
    ''' On screens taller than 768 the form is fixed at 1024x768 and offset by a quarter of the
    ''' width and an eighth of the height. A 1920x1080 screen gives location (480,135). Smaller
    ''' screens get the full screen at the origin.
    ''' </summary>
    Private Sub SetFormMin()
        Dim PoleX As Integer
        Dim PoleY As Integer
        Dim myResolutionX As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim myResolutionY As Integer = Screen.PrimaryScreen.Bounds.Height
        If myResolutionY > 768 Then
            myResolutionX = 1024
            myResolutionY = 768
            Me.Width = myResolutionX
            Me.Height = myResolutionY
            PoleX = Screen.PrimaryScreen.Bounds.Width
            PoleY = Screen.PrimaryScreen.Bounds.Height
            Me.Location = New System.Drawing.Point(CInt(PoleX / 4), CInt(PoleY / 8))
        Else
            Me.Width = myResolutionX
            Me.Height = myResolutionY
            Me.Location = New System.Drawing.Point(0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same height rule as SetForm, but also sets StartPosition to Manual before placing
    ''' the form at the origin.
    ''' </summary>
    Private Sub SetFormMax()
        Dim versionx As String
        Dim myResolutionX As Integer
        Dim myResolutionY As Integer
        versionx = Trim(Mid(My.Computer.Info.OSFullName, 18, 4))

        myResolutionX = Screen.PrimaryScreen.Bounds.Width
        myResolutionY = Screen.PrimaryScreen.Bounds.Height
        Me.Width = myResolutionX
        If myResolutionY > 768 Then
            If versionx = "11" Then
                Me.Height = myResolutionY - 48
            Else
                Me.Height = myResolutionY - 38
            End If
        Else
            Me.Height = myResolutionY
        End If
        StartPosition = FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(0, 0)
    End Sub
End Class
