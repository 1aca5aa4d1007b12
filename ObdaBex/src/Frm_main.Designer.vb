Partial Class Frm_main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_main))
        Me.ToolsBtnCancelsale = New DevComponents.DotNetBar.ButtonX()
        Me.mnuStgroupcode = New DevComponents.DotNetBar.ButtonItem()
        Me.MainStatus = New System.Windows.Forms.StatusStrip()
        Me.LangStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UserStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.AccountLinkStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerLogin = New System.Windows.Forms.Timer(Me.components)
        Me.TimerClose = New System.Windows.Forms.Timer(Me.components)
        Me.TimerShowLang = New System.Windows.Forms.Timer(Me.components)
        Me.DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.StyleManager = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.MainRibbonControl = New DevComponents.DotNetBar.RibbonControl()
        Me.StartButton = New DevComponents.DotNetBar.Office2007StartButton()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItemConn = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemLogin = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemCal = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemHelp = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemAbout = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemColor = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemWeb = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemExit = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnAbout = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnLang = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnHelp = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnCal = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnHide = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnExit = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx = New DevComponents.DotNetBar.PanelEx()
        Me.ToolsBtnOpencashdrawer = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnPricetype = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnTaxtype = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnSaletype = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnRecallsale = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnDropsale = New DevComponents.DotNetBar.ButtonX()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PanelTotal = New System.Windows.Forms.Panel()
        Me.LabelTotalnovat = New System.Windows.Forms.Label()
        Me.LabelTotalreducepercent = New System.Windows.Forms.Label()
        Me.LabelTotalall = New System.Windows.Forms.Label()
        Me.LbTotalamount = New System.Windows.Forms.Label()
        Me.LabelTotalpromotion = New System.Windows.Forms.Label()
        Me.LabelTotalamount = New System.Windows.Forms.Label()
        Me.LbTotalpromotion = New System.Windows.Forms.Label()
        Me.LbTotalall = New System.Windows.Forms.Label()
        Me.LabelTotaltax = New System.Windows.Forms.Label()
        Me.LbTotaltrade = New System.Windows.Forms.Label()
        Me.LabelTotalreducemoney = New System.Windows.Forms.Label()
        Me.LabelTotaltrade = New System.Windows.Forms.Label()
        Me.LbTotaltax = New System.Windows.Forms.Label()
        Me.LbTotalreducemoney = New System.Windows.Forms.Label()
        Me.PanelBtn = New System.Windows.Forms.Panel()
        Me.BtnDeleteitem = New System.Windows.Forms.Button()
        Me.BtnUp = New System.Windows.Forms.Button()
        Me.BtnDeleteAll = New System.Windows.Forms.Button()
        Me.BtnDown = New System.Windows.Forms.Button()
        Me.PanelKeypad = New System.Windows.Forms.Panel()
        Me.BtnLotno = New System.Windows.Forms.Button()
        Me.PictureWinsockOFF = New System.Windows.Forms.PictureBox()
        Me.PictureWinsockON = New System.Windows.Forms.PictureBox()
        Me.BtnSmartcard = New System.Windows.Forms.Button()
        Me.LbShowLCD = New System.Windows.Forms.Label()
        Me.LabelTaxdoc = New System.Windows.Forms.Label()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.BtnClearinput = New System.Windows.Forms.Button()
        Me.BtnKey = New System.Windows.Forms.Button()
        Me.BtnReduceitem = New System.Windows.Forms.Button()
        Me.BtnUsercount = New System.Windows.Forms.Button()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.BtnEnter = New System.Windows.Forms.Button()
        Me.LbInput = New System.Windows.Forms.Label()
        Me.TxtInputdata = New System.Windows.Forms.TextBox()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnDot = New System.Windows.Forms.Button()
        Me.Btn0 = New System.Windows.Forms.Button()
        Me.Btn1 = New System.Windows.Forms.Button()
        Me.Btn5 = New System.Windows.Forms.Button()
        Me.Btn4 = New System.Windows.Forms.Button()
        Me.Btn3 = New System.Windows.Forms.Button()
        Me.Btn2 = New System.Windows.Forms.Button()
        Me.Btn6 = New System.Windows.Forms.Button()
        Me.Btn7 = New System.Windows.Forms.Button()
        Me.Btn8 = New System.Windows.Forms.Button()
        Me.Btn9 = New System.Windows.Forms.Button()
        Me.BtnPrice = New System.Windows.Forms.Button()
        Me.BtnQuan = New System.Windows.Forms.Button()
        Me.BtnRecivemoney = New System.Windows.Forms.Button()
        Me.BtnReduceall = New System.Windows.Forms.Button()
        Me.BtnPersoncode = New System.Windows.Forms.Button()
        Me.BtnArcode = New System.Windows.Forms.Button()
        Me.PanelBlankTop = New System.Windows.Forms.Panel()
        Me.LabelTotalallshow = New System.Windows.Forms.Label()
        Me.PanelBlankLeft = New System.Windows.Forms.Panel()
        Me.PanelDisplay = New System.Windows.Forms.Panel()
        Me.PanelList = New System.Windows.Forms.Panel()
        Me.LabelDrop = New System.Windows.Forms.Label()
        Me.LbDrop = New System.Windows.Forms.Label()
        Me.LabelQuan = New System.Windows.Forms.Label()
        Me.LabelPartNo = New System.Windows.Forms.Label()
        Me.LbPartNo = New System.Windows.Forms.Label()
        Me.LbQuan = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.LabelPoint = New System.Windows.Forms.Label()
        Me.LbShowPoint = New System.Windows.Forms.Label()
        Me.LabelArmember = New System.Windows.Forms.Label()
        Me.ListDropsale = New System.Windows.Forms.ListBox()
        Me.LabelPersonname = New System.Windows.Forms.Label()
        Me.PictureShow = New System.Windows.Forms.PictureBox()
        Me.LabelArpricetype = New System.Windows.Forms.Label()
        Me.LbArpricetype = New System.Windows.Forms.Label()
        Me.LabelPromotioncode = New System.Windows.Forms.Label()
        Me.LabelArname = New System.Windows.Forms.Label()
        Me.LabelArcode = New System.Windows.Forms.Label()
        Me.LabelTimes = New System.Windows.Forms.Label()
        Me.LabelDays = New System.Windows.Forms.Label()
        Me.LabelDocno = New System.Windows.Forms.Label()
        Me.LabelSaletype = New System.Windows.Forms.Label()
        Me.LbSaletype = New System.Windows.Forms.Label()
        Me.LabelPersoncode = New System.Windows.Forms.Label()
        Me.LbPerson = New System.Windows.Forms.Label()
        Me.LabelTaxtype = New System.Windows.Forms.Label()
        Me.LbTaxtype = New System.Windows.Forms.Label()
        Me.LbPromotioncode = New System.Windows.Forms.Label()
        Me.LbArname = New System.Windows.Forms.Label()
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.LbTimes = New System.Windows.Forms.Label()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.LbDocno = New System.Windows.Forms.Label()
        Me.PanelGrid = New System.Windows.Forms.Panel()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stgroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Usecount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcut = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locationcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cuttype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Costtype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stminus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SNtype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SNshow = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpQuan = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Stquan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Price = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpPrice = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Sumprice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Sumcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Reduceitempercent = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Reduceitemmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpReduceitemmoney = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Amount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Freestatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Freelink = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SNLocation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcarditem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Saleacc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Vatcalc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.LCDPort = New System.IO.Ports.SerialPort(Me.components)
        Me.PrintOpencash = New System.Drawing.Printing.PrintDocument()
        Me.Winsock = New Winsock2007.Winsock()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainStatus.SuspendLayout()
        CType(Me.PanelEx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelTotal.SuspendLayout()
        Me.PanelBtn.SuspendLayout()
        Me.PanelKeypad.SuspendLayout()
        CType(Me.PictureWinsockOFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureWinsockON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDisplay.SuspendLayout()
        Me.PanelList.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        CType(Me.PictureShow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelGrid.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolsBtnCancelsale
        '
        Me.ToolsBtnCancelsale.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnCancelsale.AutoExpandOnClick = True
        Me.ToolsBtnCancelsale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ToolsBtnCancelsale.Image = CType(resources.GetObject("ToolsBtnCancelsale.Image"), System.Drawing.Image)
        Me.ToolsBtnCancelsale.Location = New System.Drawing.Point(8, 5)
        Me.ToolsBtnCancelsale.Name = "ToolsBtnCancelsale"
        Me.ToolsBtnCancelsale.Size = New System.Drawing.Size(139, 39)
        Me.ToolsBtnCancelsale.TabIndex = 3
        Me.ToolsBtnCancelsale.Text = "ยกเลิกการขาย (F5)"
        '
        'mnuStgroupcode
        '
        Me.mnuStgroupcode.GlobalItem = False
        Me.mnuStgroupcode.Name = "mnuStgroupcode"
        Me.mnuStgroupcode.Text = "บันทึกรหัสกลุ่มสินค้า"
        '
        'MainStatus
        '
        Me.MainStatus.BackgroundImage = CType(resources.GetObject("MainStatus.BackgroundImage"), System.Drawing.Image)
        Me.MainStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LangStatus, Me.DataStatus, Me.UserStatus, Me.AccountLinkStatus})
        Me.MainStatus.Location = New System.Drawing.Point(0, 746)
        Me.MainStatus.Name = "MainStatus"
        Me.MainStatus.Size = New System.Drawing.Size(1024, 22)
        Me.MainStatus.TabIndex = 9
        Me.MainStatus.Text = "StatusStrip1"
        '
        'LangStatus
        '
        Me.LangStatus.BackColor = System.Drawing.Color.Blue
        Me.LangStatus.ForeColor = System.Drawing.Color.White
        Me.LangStatus.Name = "LangStatus"
        Me.LangStatus.Size = New System.Drawing.Size(22, 17)
        Me.LangStatus.Text = "EN"
        '
        'DataStatus
        '
        Me.DataStatus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.DataStatus.BackgroundImage = CType(resources.GetObject("DataStatus.BackgroundImage"), System.Drawing.Image)
        Me.DataStatus.ForeColor = System.Drawing.Color.Red
        Me.DataStatus.Image = CType(resources.GetObject("DataStatus.Image"), System.Drawing.Image)
        Me.DataStatus.ImageTransparentColor = System.Drawing.Color.White
        Me.DataStatus.Name = "DataStatus"
        Me.DataStatus.Size = New System.Drawing.Size(210, 17)
        Me.DataStatus.Text = "N-Database Status : No Connection"
        '
        'UserStatus
        '
        Me.UserStatus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.UserStatus.BackgroundImage = CType(resources.GetObject("UserStatus.BackgroundImage"), System.Drawing.Image)
        Me.UserStatus.ForeColor = System.Drawing.Color.Green
        Me.UserStatus.Name = "UserStatus"
        Me.UserStatus.Size = New System.Drawing.Size(71, 17)
        Me.UserStatus.Text = "User Name :"
        '
        'AccountLinkStatus
        '
        Me.AccountLinkStatus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.AccountLinkStatus.BackgroundImage = CType(resources.GetObject("AccountLinkStatus.BackgroundImage"), System.Drawing.Image)
        Me.AccountLinkStatus.ForeColor = System.Drawing.Color.Blue
        Me.AccountLinkStatus.Name = "AccountLinkStatus"
        Me.AccountLinkStatus.Size = New System.Drawing.Size(86, 17)
        Me.AccountLinkStatus.Text = "Account Link  :"
        '
        'TimerLogin
        '
        Me.TimerLogin.Interval = 2000
        '
        'TimerClose
        '
        Me.TimerClose.Interval = 2000
        '
        'TimerShowLang
        '
        Me.TimerShowLang.Enabled = True
        Me.TimerShowLang.Interval = 1500
        '
        'DefaultLookAndFeel
        '
        Me.DefaultLookAndFeel.LookAndFeel.UseWindowsXPTheme = True
        '
        'StyleManager
        '
        Me.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Metro
        Me.StyleManager.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer)))
        '
        'MainRibbonControl
        '
        Me.MainRibbonControl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MainRibbonControl.CanCustomize = False
        Me.MainRibbonControl.CaptionVisible = True
        Me.MainRibbonControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.MainRibbonControl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.MainRibbonControl.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.MainRibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.MainRibbonControl.Name = "MainRibbonControl"
        Me.MainRibbonControl.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MainRibbonControl.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.StartButton, Me.ControlBtnAbout, Me.ControlBtnLang, Me.ControlBtnHelp, Me.ControlBtnCal, Me.ControlBtnHide, Me.ControlBtnExit})
        Me.MainRibbonControl.Size = New System.Drawing.Size(1024, 49)
        Me.MainRibbonControl.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.MainRibbonControl.SystemText.MaximizeRibbonText = "&Maximize the Ribbon"
        Me.MainRibbonControl.SystemText.MinimizeRibbonText = "Mi&nimize the Ribbon"
        Me.MainRibbonControl.SystemText.QatAddItemText = "&Add to Quick Access Toolbar"
        Me.MainRibbonControl.SystemText.QatCustomizeMenuLabel = "<b>Customize Quick Access Toolbar</b>"
        Me.MainRibbonControl.SystemText.QatCustomizeText = "&Customize Quick Access Toolbar..."
        Me.MainRibbonControl.SystemText.QatDialogAddButton = "&Add >>"
        Me.MainRibbonControl.SystemText.QatDialogCancelButton = "Cancel"
        Me.MainRibbonControl.SystemText.QatDialogCaption = "Customize Quick Access Toolbar"
        Me.MainRibbonControl.SystemText.QatDialogCategoriesLabel = "&Choose commands from:"
        Me.MainRibbonControl.SystemText.QatDialogOkButton = "OK"
        Me.MainRibbonControl.SystemText.QatDialogPlacementCheckbox = "&Place Quick Access Toolbar below the Ribbon"
        Me.MainRibbonControl.SystemText.QatDialogRemoveButton = "&Remove"
        Me.MainRibbonControl.SystemText.QatPlaceAboveRibbonText = "&Place Quick Access Toolbar above the Ribbon"
        Me.MainRibbonControl.SystemText.QatPlaceBelowRibbonText = "&Place Quick Access Toolbar below the Ribbon"
        Me.MainRibbonControl.SystemText.QatRemoveItemText = "&Remove from Quick Access Toolbar"
        Me.MainRibbonControl.TabGroupHeight = 14
        Me.MainRibbonControl.TabIndex = 15
        Me.MainRibbonControl.UseCustomizeDialog = False
        '
        'StartButton
        '
        Me.StartButton.AutoExpandOnClick = True
        Me.StartButton.CanCustomize = False
        Me.StartButton.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.StartButton.Image = CType(resources.GetObject("StartButton.Image"), System.Drawing.Image)
        Me.StartButton.ImagePaddingHorizontal = 2
        Me.StartButton.ImagePaddingVertical = 2
        Me.StartButton.Name = "StartButton"
        Me.StartButton.ShowSubItems = False
        Me.StartButton.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1})
        Me.StartButton.Text = "&File"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.Class = "RibbonFileMenuContainer"
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer2})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer"
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.ItemSpacing = 0
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3, Me.ButtonItemExit})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer"
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(120, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItemConn, Me.ButtonItemLogin, Me.ButtonItemCal, Me.ButtonItemHelp, Me.ButtonItemAbout, Me.ButtonItemColor, Me.ButtonItemWeb})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonItemConn
        '
        Me.ButtonItemConn.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemConn.Icon = CType(resources.GetObject("ButtonItemConn.Icon"), System.Drawing.Icon)
        Me.ButtonItemConn.Name = "ButtonItemConn"
        Me.ButtonItemConn.SubItemsExpandWidth = 24
        Me.ButtonItemConn.Text = "Connect Database"
        '
        'ButtonItemLogin
        '
        Me.ButtonItemLogin.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemLogin.Icon = CType(resources.GetObject("ButtonItemLogin.Icon"), System.Drawing.Icon)
        Me.ButtonItemLogin.Name = "ButtonItemLogin"
        Me.ButtonItemLogin.SubItemsExpandWidth = 24
        Me.ButtonItemLogin.Text = "User Log in"
        '
        'ButtonItemCal
        '
        Me.ButtonItemCal.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemCal.Icon = CType(resources.GetObject("ButtonItemCal.Icon"), System.Drawing.Icon)
        Me.ButtonItemCal.Name = "ButtonItemCal"
        Me.ButtonItemCal.SubItemsExpandWidth = 24
        Me.ButtonItemCal.Text = "Calculator"
        '
        'ButtonItemHelp
        '
        Me.ButtonItemHelp.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemHelp.Icon = CType(resources.GetObject("ButtonItemHelp.Icon"), System.Drawing.Icon)
        Me.ButtonItemHelp.Name = "ButtonItemHelp"
        Me.ButtonItemHelp.Text = "Help program"
        '
        'ButtonItemAbout
        '
        Me.ButtonItemAbout.BeginGroup = True
        Me.ButtonItemAbout.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemAbout.Icon = CType(resources.GetObject("ButtonItemAbout.Icon"), System.Drawing.Icon)
        Me.ButtonItemAbout.Name = "ButtonItemAbout"
        Me.ButtonItemAbout.SubItemsExpandWidth = 24
        Me.ButtonItemAbout.Text = "About"
        '
        'ButtonItemColor
        '
        Me.ButtonItemColor.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemColor.Icon = CType(resources.GetObject("ButtonItemColor.Icon"), System.Drawing.Icon)
        Me.ButtonItemColor.Name = "ButtonItemColor"
        Me.ButtonItemColor.Text = "Change Color"
        '
        'ButtonItemWeb
        '
        Me.ButtonItemWeb.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemWeb.Icon = CType(resources.GetObject("ButtonItemWeb.Icon"), System.Drawing.Icon)
        Me.ButtonItemWeb.Name = "ButtonItemWeb"
        Me.ButtonItemWeb.SubItemsExpandWidth = 24
        Me.ButtonItemWeb.Text = "Visit Website : http://www.smartpos.example"
        '
        'ButtonItemExit
        '
        Me.ButtonItemExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemExit.ForeColor = System.Drawing.Color.Cornsilk
        Me.ButtonItemExit.Image = CType(resources.GetObject("ButtonItemExit.Image"), System.Drawing.Image)
        Me.ButtonItemExit.ImagePaddingHorizontal = 28
        Me.ButtonItemExit.Name = "ButtonItemExit"
        '
        'ControlBtnAbout
        '
        Me.ControlBtnAbout.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnAbout.Image = CType(resources.GetObject("ControlBtnAbout.Image"), System.Drawing.Image)
        Me.ControlBtnAbout.Name = "ControlBtnAbout"
        Me.ControlBtnAbout.Text = "About  "
        '
        'ControlBtnLang
        '
        Me.ControlBtnLang.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnLang.Image = CType(resources.GetObject("ControlBtnLang.Image"), System.Drawing.Image)
        Me.ControlBtnLang.Name = "ControlBtnLang"
        Me.ControlBtnLang.Text = "Language"
        Me.ControlBtnLang.Visible = False
        '
        'ControlBtnHelp
        '
        Me.ControlBtnHelp.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnHelp.Image = CType(resources.GetObject("ControlBtnHelp.Image"), System.Drawing.Image)
        Me.ControlBtnHelp.Name = "ControlBtnHelp"
        Me.ControlBtnHelp.Text = "Help   "
        '
        'ControlBtnCal
        '
        Me.ControlBtnCal.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnCal.Image = CType(resources.GetObject("ControlBtnCal.Image"), System.Drawing.Image)
        Me.ControlBtnCal.Name = "ControlBtnCal"
        Me.ControlBtnCal.Text = "Calculator"
        '
        'ControlBtnHide
        '
        Me.ControlBtnHide.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnHide.Image = CType(resources.GetObject("ControlBtnHide.Image"), System.Drawing.Image)
        Me.ControlBtnHide.Name = "ControlBtnHide"
        Me.ControlBtnHide.Text = "Hide "
        '
        'ControlBtnExit
        '
        Me.ControlBtnExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnExit.Image = CType(resources.GetObject("ControlBtnExit.Image"), System.Drawing.Image)
        Me.ControlBtnExit.Name = "ControlBtnExit"
        Me.ControlBtnExit.Text = "Exit"
        '
        'PanelEx
        '
        Me.PanelEx.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelEx.Controls.Add(Me.ToolsBtnOpencashdrawer)
        Me.PanelEx.Controls.Add(Me.ToolsBtnPricetype)
        Me.PanelEx.Controls.Add(Me.ToolsBtnTaxtype)
        Me.PanelEx.Controls.Add(Me.ToolsBtnSaletype)
        Me.PanelEx.Controls.Add(Me.ToolsBtnRecallsale)
        Me.PanelEx.Controls.Add(Me.ToolsBtnDropsale)
        Me.PanelEx.Controls.Add(Me.ToolsBtnCancelsale)
        Me.PanelEx.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx.Location = New System.Drawing.Point(0, 49)
        Me.PanelEx.Name = "PanelEx"
        Me.PanelEx.Size = New System.Drawing.Size(1024, 48)
        Me.PanelEx.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx.Style.GradientAngle = 90
        Me.PanelEx.TabIndex = 16
        '
        'ToolsBtnOpencashdrawer
        '
        Me.ToolsBtnOpencashdrawer.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnOpencashdrawer.AutoExpandOnClick = True
        Me.ToolsBtnOpencashdrawer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ToolsBtnOpencashdrawer.Image = CType(resources.GetObject("ToolsBtnOpencashdrawer.Image"), System.Drawing.Image)
        Me.ToolsBtnOpencashdrawer.Location = New System.Drawing.Point(878, 5)
        Me.ToolsBtnOpencashdrawer.Name = "ToolsBtnOpencashdrawer"
        Me.ToolsBtnOpencashdrawer.Size = New System.Drawing.Size(139, 39)
        Me.ToolsBtnOpencashdrawer.TabIndex = 9
        Me.ToolsBtnOpencashdrawer.Text = "เปิดลิ้นชัก (F12)"
        '
        'ToolsBtnPricetype
        '
        Me.ToolsBtnPricetype.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnPricetype.AutoExpandOnClick = True
        Me.ToolsBtnPricetype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ToolsBtnPricetype.Image = CType(resources.GetObject("ToolsBtnPricetype.Image"), System.Drawing.Image)
        Me.ToolsBtnPricetype.Location = New System.Drawing.Point(733, 5)
        Me.ToolsBtnPricetype.Name = "ToolsBtnPricetype"
        Me.ToolsBtnPricetype.Size = New System.Drawing.Size(139, 39)
        Me.ToolsBtnPricetype.TabIndex = 8
        Me.ToolsBtnPricetype.Text = "ราคาขาย (F11)"
        '
        'ToolsBtnTaxtype
        '
        Me.ToolsBtnTaxtype.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnTaxtype.AutoExpandOnClick = True
        Me.ToolsBtnTaxtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ToolsBtnTaxtype.Image = CType(resources.GetObject("ToolsBtnTaxtype.Image"), System.Drawing.Image)
        Me.ToolsBtnTaxtype.Location = New System.Drawing.Point(588, 5)
        Me.ToolsBtnTaxtype.Name = "ToolsBtnTaxtype"
        Me.ToolsBtnTaxtype.Size = New System.Drawing.Size(139, 39)
        Me.ToolsBtnTaxtype.TabIndex = 7
        Me.ToolsBtnTaxtype.Text = "ชนิดภาษี"
        '
        'ToolsBtnSaletype
        '
        Me.ToolsBtnSaletype.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnSaletype.AutoExpandOnClick = True
        Me.ToolsBtnSaletype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ToolsBtnSaletype.Image = CType(resources.GetObject("ToolsBtnSaletype.Image"), System.Drawing.Image)
        Me.ToolsBtnSaletype.Location = New System.Drawing.Point(443, 5)
        Me.ToolsBtnSaletype.Name = "ToolsBtnSaletype"
        Me.ToolsBtnSaletype.Size = New System.Drawing.Size(139, 39)
        Me.ToolsBtnSaletype.TabIndex = 6
        Me.ToolsBtnSaletype.Text = "ชนิดการขาย"
        '
        'ToolsBtnRecallsale
        '
        Me.ToolsBtnRecallsale.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRecallsale.AutoExpandOnClick = True
        Me.ToolsBtnRecallsale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ToolsBtnRecallsale.Image = CType(resources.GetObject("ToolsBtnRecallsale.Image"), System.Drawing.Image)
        Me.ToolsBtnRecallsale.Location = New System.Drawing.Point(298, 5)
        Me.ToolsBtnRecallsale.Name = "ToolsBtnRecallsale"
        Me.ToolsBtnRecallsale.Size = New System.Drawing.Size(139, 39)
        Me.ToolsBtnRecallsale.TabIndex = 5
        Me.ToolsBtnRecallsale.Text = "คืนการขาย (F7)"
        '
        'ToolsBtnDropsale
        '
        Me.ToolsBtnDropsale.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnDropsale.AutoExpandOnClick = True
        Me.ToolsBtnDropsale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ToolsBtnDropsale.Image = CType(resources.GetObject("ToolsBtnDropsale.Image"), System.Drawing.Image)
        Me.ToolsBtnDropsale.Location = New System.Drawing.Point(153, 5)
        Me.ToolsBtnDropsale.Name = "ToolsBtnDropsale"
        Me.ToolsBtnDropsale.Size = New System.Drawing.Size(139, 39)
        Me.ToolsBtnDropsale.TabIndex = 4
        Me.ToolsBtnDropsale.Text = "พักการขาย (F6)"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.PanelTotal)
        Me.Panel2.Controls.Add(Me.PanelBtn)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 674)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1024, 72)
        Me.Panel2.TabIndex = 19
        '
        'PanelTotal
        '
        Me.PanelTotal.Controls.Add(Me.LabelTotalnovat)
        Me.PanelTotal.Controls.Add(Me.LabelTotalreducepercent)
        Me.PanelTotal.Controls.Add(Me.LabelTotalall)
        Me.PanelTotal.Controls.Add(Me.LbTotalamount)
        Me.PanelTotal.Controls.Add(Me.LabelTotalpromotion)
        Me.PanelTotal.Controls.Add(Me.LabelTotalamount)
        Me.PanelTotal.Controls.Add(Me.LbTotalpromotion)
        Me.PanelTotal.Controls.Add(Me.LbTotalall)
        Me.PanelTotal.Controls.Add(Me.LabelTotaltax)
        Me.PanelTotal.Controls.Add(Me.LbTotaltrade)
        Me.PanelTotal.Controls.Add(Me.LabelTotalreducemoney)
        Me.PanelTotal.Controls.Add(Me.LabelTotaltrade)
        Me.PanelTotal.Controls.Add(Me.LbTotaltax)
        Me.PanelTotal.Controls.Add(Me.LbTotalreducemoney)
        Me.PanelTotal.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelTotal.Location = New System.Drawing.Point(367, 0)
        Me.PanelTotal.Name = "PanelTotal"
        Me.PanelTotal.Size = New System.Drawing.Size(657, 72)
        Me.PanelTotal.TabIndex = 34
        '
        'LabelTotalnovat
        '
        Me.LabelTotalnovat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTotalnovat.ForeColor = System.Drawing.Color.Black
        Me.LabelTotalnovat.Location = New System.Drawing.Point(523, 12)
        Me.LabelTotalnovat.Name = "LabelTotalnovat"
        Me.LabelTotalnovat.Size = New System.Drawing.Size(72, 20)
        Me.LabelTotalnovat.TabIndex = 38
        Me.LabelTotalnovat.Text = "0.00"
        Me.LabelTotalnovat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelTotalnovat.Visible = False
        '
        'LabelTotalreducepercent
        '
        Me.LabelTotalreducepercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTotalreducepercent.ForeColor = System.Drawing.Color.Black
        Me.LabelTotalreducepercent.Location = New System.Drawing.Point(313, 12)
        Me.LabelTotalreducepercent.Name = "LabelTotalreducepercent"
        Me.LabelTotalreducepercent.Size = New System.Drawing.Size(57, 20)
        Me.LabelTotalreducepercent.TabIndex = 37
        Me.LabelTotalreducepercent.Text = "0"
        Me.LabelTotalreducepercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelTotalreducepercent.Visible = False
        '
        'LabelTotalall
        '
        Me.LabelTotalall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTotalall.ForeColor = System.Drawing.Color.Black
        Me.LabelTotalall.Location = New System.Drawing.Point(534, 39)
        Me.LabelTotalall.Name = "LabelTotalall"
        Me.LabelTotalall.Size = New System.Drawing.Size(116, 20)
        Me.LabelTotalall.TabIndex = 36
        Me.LabelTotalall.Text = "0.00"
        Me.LabelTotalall.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbTotalamount
        '
        Me.LbTotalamount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalamount.ForeColor = System.Drawing.Color.Blue
        Me.LbTotalamount.Location = New System.Drawing.Point(22, 12)
        Me.LbTotalamount.Name = "LbTotalamount"
        Me.LbTotalamount.Size = New System.Drawing.Size(112, 20)
        Me.LbTotalamount.TabIndex = 20
        Me.LbTotalamount.Text = "รวมเงิน"
        '
        'LabelTotalpromotion
        '
        Me.LabelTotalpromotion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTotalpromotion.ForeColor = System.Drawing.Color.Black
        Me.LabelTotalpromotion.Location = New System.Drawing.Point(538, 12)
        Me.LabelTotalpromotion.Name = "LabelTotalpromotion"
        Me.LabelTotalpromotion.Size = New System.Drawing.Size(111, 20)
        Me.LabelTotalpromotion.TabIndex = 35
        Me.LabelTotalpromotion.Text = "0.00"
        Me.LabelTotalpromotion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTotalamount
        '
        Me.LabelTotalamount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTotalamount.ForeColor = System.Drawing.Color.Black
        Me.LabelTotalamount.Location = New System.Drawing.Point(104, 12)
        Me.LabelTotalamount.Name = "LabelTotalamount"
        Me.LabelTotalamount.Size = New System.Drawing.Size(120, 20)
        Me.LabelTotalamount.TabIndex = 21
        Me.LabelTotalamount.Text = "0.00"
        Me.LabelTotalamount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbTotalpromotion
        '
        Me.LbTotalpromotion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalpromotion.ForeColor = System.Drawing.Color.Blue
        Me.LbTotalpromotion.Location = New System.Drawing.Point(428, 12)
        Me.LbTotalpromotion.Name = "LbTotalpromotion"
        Me.LbTotalpromotion.Size = New System.Drawing.Size(111, 20)
        Me.LbTotalpromotion.TabIndex = 24
        Me.LbTotalpromotion.Text = "ส่วนลดโปรฯ"
        '
        'LbTotalall
        '
        Me.LbTotalall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalall.ForeColor = System.Drawing.Color.Blue
        Me.LbTotalall.Location = New System.Drawing.Point(428, 39)
        Me.LbTotalall.Name = "LbTotalall"
        Me.LbTotalall.Size = New System.Drawing.Size(97, 20)
        Me.LbTotalall.TabIndex = 26
        Me.LbTotalall.Text = "รวมทั้งสิ้น"
        '
        'LabelTotaltax
        '
        Me.LabelTotaltax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTotaltax.ForeColor = System.Drawing.Color.Black
        Me.LabelTotaltax.Location = New System.Drawing.Point(313, 39)
        Me.LabelTotaltax.Name = "LabelTotaltax"
        Me.LabelTotaltax.Size = New System.Drawing.Size(109, 20)
        Me.LabelTotaltax.TabIndex = 34
        Me.LabelTotaltax.Text = "0.00"
        Me.LabelTotaltax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbTotaltrade
        '
        Me.LbTotaltrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaltrade.ForeColor = System.Drawing.Color.Blue
        Me.LbTotaltrade.Location = New System.Drawing.Point(22, 39)
        Me.LbTotaltrade.Name = "LbTotaltrade"
        Me.LbTotaltrade.Size = New System.Drawing.Size(112, 20)
        Me.LbTotaltrade.TabIndex = 28
        Me.LbTotaltrade.Text = "มูลค่าสินค้า"
        '
        'LabelTotalreducemoney
        '
        Me.LabelTotalreducemoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTotalreducemoney.ForeColor = System.Drawing.Color.Black
        Me.LabelTotalreducemoney.Location = New System.Drawing.Point(313, 12)
        Me.LabelTotalreducemoney.Name = "LabelTotalreducemoney"
        Me.LabelTotalreducemoney.Size = New System.Drawing.Size(109, 20)
        Me.LabelTotalreducemoney.TabIndex = 33
        Me.LabelTotalreducemoney.Text = "0.00"
        Me.LabelTotalreducemoney.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTotaltrade
        '
        Me.LabelTotaltrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTotaltrade.ForeColor = System.Drawing.Color.Black
        Me.LabelTotaltrade.Location = New System.Drawing.Point(104, 39)
        Me.LabelTotaltrade.Name = "LabelTotaltrade"
        Me.LabelTotaltrade.Size = New System.Drawing.Size(120, 20)
        Me.LabelTotaltrade.TabIndex = 32
        Me.LabelTotaltrade.Text = "0.00"
        Me.LabelTotaltrade.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbTotaltax
        '
        Me.LbTotaltax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaltax.ForeColor = System.Drawing.Color.Blue
        Me.LbTotaltax.Location = New System.Drawing.Point(230, 39)
        Me.LbTotaltax.Name = "LbTotaltax"
        Me.LbTotaltax.Size = New System.Drawing.Size(98, 20)
        Me.LbTotaltax.TabIndex = 30
        Me.LbTotaltax.Text = "ภาษี"
        '
        'LbTotalreducemoney
        '
        Me.LbTotalreducemoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalreducemoney.ForeColor = System.Drawing.Color.Blue
        Me.LbTotalreducemoney.Location = New System.Drawing.Point(230, 12)
        Me.LbTotalreducemoney.Name = "LbTotalreducemoney"
        Me.LbTotalreducemoney.Size = New System.Drawing.Size(98, 20)
        Me.LbTotalreducemoney.TabIndex = 22
        Me.LbTotalreducemoney.Text = "ส่วนลด"
        '
        'PanelBtn
        '
        Me.PanelBtn.Controls.Add(Me.BtnDeleteitem)
        Me.PanelBtn.Controls.Add(Me.BtnUp)
        Me.PanelBtn.Controls.Add(Me.BtnDeleteAll)
        Me.PanelBtn.Controls.Add(Me.BtnDown)
        Me.PanelBtn.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelBtn.Location = New System.Drawing.Point(0, 0)
        Me.PanelBtn.Name = "PanelBtn"
        Me.PanelBtn.Size = New System.Drawing.Size(361, 72)
        Me.PanelBtn.TabIndex = 33
        '
        'BtnDeleteitem
        '
        Me.BtnDeleteitem.Image = CType(resources.GetObject("BtnDeleteitem.Image"), System.Drawing.Image)
        Me.BtnDeleteitem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDeleteitem.Location = New System.Drawing.Point(8, 9)
        Me.BtnDeleteitem.Name = "BtnDeleteitem"
        Me.BtnDeleteitem.Size = New System.Drawing.Size(81, 56)
        Me.BtnDeleteitem.TabIndex = 1
        Me.BtnDeleteitem.TabStop = False
        Me.BtnDeleteitem.Text = "ลบรายการ"
        Me.BtnDeleteitem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDeleteitem.UseVisualStyleBackColor = True
        '
        'BtnUp
        '
        Me.BtnUp.Image = CType(resources.GetObject("BtnUp.Image"), System.Drawing.Image)
        Me.BtnUp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnUp.Location = New System.Drawing.Point(182, 9)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(81, 56)
        Me.BtnUp.TabIndex = 2
        Me.BtnUp.TabStop = False
        Me.BtnUp.Text = "เลื่อนขึ้น"
        Me.BtnUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnUp.UseVisualStyleBackColor = True
        '
        'BtnDeleteAll
        '
        Me.BtnDeleteAll.Image = CType(resources.GetObject("BtnDeleteAll.Image"), System.Drawing.Image)
        Me.BtnDeleteAll.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDeleteAll.Location = New System.Drawing.Point(95, 9)
        Me.BtnDeleteAll.Name = "BtnDeleteAll"
        Me.BtnDeleteAll.Size = New System.Drawing.Size(81, 56)
        Me.BtnDeleteAll.TabIndex = 4
        Me.BtnDeleteAll.TabStop = False
        Me.BtnDeleteAll.Text = "ลบทั้งหมด"
        Me.BtnDeleteAll.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDeleteAll.UseVisualStyleBackColor = True
        '
        'BtnDown
        '
        Me.BtnDown.Image = CType(resources.GetObject("BtnDown.Image"), System.Drawing.Image)
        Me.BtnDown.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDown.Location = New System.Drawing.Point(269, 9)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(81, 56)
        Me.BtnDown.TabIndex = 3
        Me.BtnDown.TabStop = False
        Me.BtnDown.Text = "เลื่อนลง"
        Me.BtnDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDown.UseVisualStyleBackColor = True
        '
        'PanelKeypad
        '
        Me.PanelKeypad.BackColor = System.Drawing.SystemColors.Control
        Me.PanelKeypad.Controls.Add(Me.BtnLotno)
        Me.PanelKeypad.Controls.Add(Me.PictureWinsockOFF)
        Me.PanelKeypad.Controls.Add(Me.PictureWinsockON)
        Me.PanelKeypad.Controls.Add(Me.BtnSmartcard)
        Me.PanelKeypad.Controls.Add(Me.LbShowLCD)
        Me.PanelKeypad.Controls.Add(Me.LabelTaxdoc)
        Me.PanelKeypad.Controls.Add(Me.TxtDays)
        Me.PanelKeypad.Controls.Add(Me.BtnClearinput)
        Me.PanelKeypad.Controls.Add(Me.BtnKey)
        Me.PanelKeypad.Controls.Add(Me.BtnReduceitem)
        Me.PanelKeypad.Controls.Add(Me.BtnUsercount)
        Me.PanelKeypad.Controls.Add(Me.BtnSeek)
        Me.PanelKeypad.Controls.Add(Me.BtnEnter)
        Me.PanelKeypad.Controls.Add(Me.LbInput)
        Me.PanelKeypad.Controls.Add(Me.TxtInputdata)
        Me.PanelKeypad.Controls.Add(Me.BtnBack)
        Me.PanelKeypad.Controls.Add(Me.BtnDot)
        Me.PanelKeypad.Controls.Add(Me.Btn0)
        Me.PanelKeypad.Controls.Add(Me.Btn1)
        Me.PanelKeypad.Controls.Add(Me.Btn5)
        Me.PanelKeypad.Controls.Add(Me.Btn4)
        Me.PanelKeypad.Controls.Add(Me.Btn3)
        Me.PanelKeypad.Controls.Add(Me.Btn2)
        Me.PanelKeypad.Controls.Add(Me.Btn6)
        Me.PanelKeypad.Controls.Add(Me.Btn7)
        Me.PanelKeypad.Controls.Add(Me.Btn8)
        Me.PanelKeypad.Controls.Add(Me.Btn9)
        Me.PanelKeypad.Controls.Add(Me.BtnPrice)
        Me.PanelKeypad.Controls.Add(Me.BtnQuan)
        Me.PanelKeypad.Controls.Add(Me.BtnRecivemoney)
        Me.PanelKeypad.Controls.Add(Me.BtnReduceall)
        Me.PanelKeypad.Controls.Add(Me.BtnPersoncode)
        Me.PanelKeypad.Controls.Add(Me.BtnArcode)
        Me.PanelKeypad.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelKeypad.Location = New System.Drawing.Point(656, 97)
        Me.PanelKeypad.Name = "PanelKeypad"
        Me.PanelKeypad.Size = New System.Drawing.Size(368, 577)
        Me.PanelKeypad.TabIndex = 20
        '
        'BtnLotno
        '
        Me.BtnLotno.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnLotno.Image = CType(resources.GetObject("BtnLotno.Image"), System.Drawing.Image)
        Me.BtnLotno.Location = New System.Drawing.Point(189, 475)
        Me.BtnLotno.Name = "BtnLotno"
        Me.BtnLotno.Size = New System.Drawing.Size(42, 48)
        Me.BtnLotno.TabIndex = 64
        Me.BtnLotno.TabStop = False
        Me.BtnLotno.UseVisualStyleBackColor = True
        Me.BtnLotno.Visible = False
        '
        'PictureWinsockOFF
        '
        Me.PictureWinsockOFF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureWinsockOFF.Image = CType(resources.GetObject("PictureWinsockOFF.Image"), System.Drawing.Image)
        Me.PictureWinsockOFF.Location = New System.Drawing.Point(10, 471)
        Me.PictureWinsockOFF.Name = "PictureWinsockOFF"
        Me.PictureWinsockOFF.Size = New System.Drawing.Size(16, 16)
        Me.PictureWinsockOFF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureWinsockOFF.TabIndex = 63
        Me.PictureWinsockOFF.TabStop = False
        Me.PictureWinsockOFF.Visible = False
        '
        'PictureWinsockON
        '
        Me.PictureWinsockON.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureWinsockON.Image = CType(resources.GetObject("PictureWinsockON.Image"), System.Drawing.Image)
        Me.PictureWinsockON.Location = New System.Drawing.Point(10, 471)
        Me.PictureWinsockON.Name = "PictureWinsockON"
        Me.PictureWinsockON.Size = New System.Drawing.Size(16, 16)
        Me.PictureWinsockON.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureWinsockON.TabIndex = 62
        Me.PictureWinsockON.TabStop = False
        Me.PictureWinsockON.Visible = False
        '
        'BtnSmartcard
        '
        Me.BtnSmartcard.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnSmartcard.Image = CType(resources.GetObject("BtnSmartcard.Image"), System.Drawing.Image)
        Me.BtnSmartcard.Location = New System.Drawing.Point(275, 475)
        Me.BtnSmartcard.Name = "BtnSmartcard"
        Me.BtnSmartcard.Size = New System.Drawing.Size(42, 48)
        Me.BtnSmartcard.TabIndex = 61
        Me.BtnSmartcard.TabStop = False
        Me.BtnSmartcard.UseVisualStyleBackColor = True
        '
        'LbShowLCD
        '
        Me.LbShowLCD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbShowLCD.ForeColor = System.Drawing.Color.Black
        Me.LbShowLCD.Location = New System.Drawing.Point(10, 467)
        Me.LbShowLCD.Name = "LbShowLCD"
        Me.LbShowLCD.Size = New System.Drawing.Size(83, 20)
        Me.LbShowLCD.TabIndex = 60
        Me.LbShowLCD.Text = "0.00"
        Me.LbShowLCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LbShowLCD.Visible = False
        '
        'LabelTaxdoc
        '
        Me.LabelTaxdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTaxdoc.ForeColor = System.Drawing.Color.Red
        Me.LabelTaxdoc.Location = New System.Drawing.Point(80, 497)
        Me.LabelTaxdoc.Name = "LabelTaxdoc"
        Me.LabelTaxdoc.Size = New System.Drawing.Size(136, 20)
        Me.LabelTaxdoc.TabIndex = 59
        Me.LabelTaxdoc.Text = "TX00001"
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(99, 469)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(84, 20)
        Me.TxtDays.TabIndex = 41
        Me.TxtDays.Visible = False
        '
        'BtnClearinput
        '
        Me.BtnClearinput.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnClearinput.Image = CType(resources.GetObject("BtnClearinput.Image"), System.Drawing.Image)
        Me.BtnClearinput.Location = New System.Drawing.Point(232, 475)
        Me.BtnClearinput.Name = "BtnClearinput"
        Me.BtnClearinput.Size = New System.Drawing.Size(42, 48)
        Me.BtnClearinput.TabIndex = 40
        Me.BtnClearinput.TabStop = False
        Me.BtnClearinput.UseVisualStyleBackColor = True
        '
        'BtnKey
        '
        Me.BtnKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnKey.Image = CType(resources.GetObject("BtnKey.Image"), System.Drawing.Image)
        Me.BtnKey.Location = New System.Drawing.Point(318, 475)
        Me.BtnKey.Name = "BtnKey"
        Me.BtnKey.Size = New System.Drawing.Size(42, 48)
        Me.BtnKey.TabIndex = 39
        Me.BtnKey.TabStop = False
        Me.BtnKey.UseVisualStyleBackColor = True
        '
        'BtnReduceitem
        '
        Me.BtnReduceitem.Image = CType(resources.GetObject("BtnReduceitem.Image"), System.Drawing.Image)
        Me.BtnReduceitem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReduceitem.Location = New System.Drawing.Point(249, 9)
        Me.BtnReduceitem.Name = "BtnReduceitem"
        Me.BtnReduceitem.Size = New System.Drawing.Size(111, 52)
        Me.BtnReduceitem.TabIndex = 23
        Me.BtnReduceitem.TabStop = False
        Me.BtnReduceitem.Text = "ลดในรายการ"
        Me.BtnReduceitem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReduceitem.UseVisualStyleBackColor = True
        '
        'BtnUsercount
        '
        Me.BtnUsercount.Image = CType(resources.GetObject("BtnUsercount.Image"), System.Drawing.Image)
        Me.BtnUsercount.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnUsercount.Location = New System.Drawing.Point(129, 9)
        Me.BtnUsercount.Name = "BtnUsercount"
        Me.BtnUsercount.Size = New System.Drawing.Size(114, 52)
        Me.BtnUsercount.TabIndex = 22
        Me.BtnUsercount.TabStop = False
        Me.BtnUsercount.Text = "หน่วยนับ"
        Me.BtnUsercount.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnUsercount.UseVisualStyleBackColor = True
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSeek.Location = New System.Drawing.Point(9, 9)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(114, 53)
        Me.BtnSeek.TabIndex = 21
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.Text = "ค้นหา"
        Me.BtnSeek.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'BtnEnter
        '
        Me.BtnEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(9, 401)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.Size = New System.Drawing.Size(351, 63)
        Me.BtnEnter.TabIndex = 20
        Me.BtnEnter.TabStop = False
        Me.BtnEnter.Text = "ENTER"
        Me.BtnEnter.UseVisualStyleBackColor = True
        '
        'LbInput
        '
        Me.LbInput.AutoSize = True
        Me.LbInput.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbInput.ForeColor = System.Drawing.Color.Green
        Me.LbInput.Location = New System.Drawing.Point(6, 494)
        Me.LbInput.Name = "LbInput"
        Me.LbInput.Size = New System.Drawing.Size(68, 24)
        Me.LbInput.TabIndex = 19
        Me.LbInput.Text = "รับข้อมูล"
        '
        'TxtInputdata
        '
        Me.TxtInputdata.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInputdata.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtInputdata.Location = New System.Drawing.Point(9, 537)
        Me.TxtInputdata.Name = "TxtInputdata"
        Me.TxtInputdata.Size = New System.Drawing.Size(351, 40)
        Me.TxtInputdata.TabIndex = 0
        '
        'BtnBack
        '
        Me.BtnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnBack.Location = New System.Drawing.Point(276, 331)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(84, 64)
        Me.BtnBack.TabIndex = 17
        Me.BtnBack.TabStop = False
        Me.BtnBack.Text = "Back"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'BtnDot
        '
        Me.BtnDot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnDot.Location = New System.Drawing.Point(189, 331)
        Me.BtnDot.Name = "BtnDot"
        Me.BtnDot.Size = New System.Drawing.Size(84, 64)
        Me.BtnDot.TabIndex = 16
        Me.BtnDot.TabStop = False
        Me.BtnDot.Text = "."
        Me.BtnDot.UseVisualStyleBackColor = True
        '
        'Btn0
        '
        Me.Btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn0.Location = New System.Drawing.Point(99, 331)
        Me.Btn0.Name = "Btn0"
        Me.Btn0.Size = New System.Drawing.Size(84, 64)
        Me.Btn0.TabIndex = 15
        Me.Btn0.TabStop = False
        Me.Btn0.Text = "0"
        Me.Btn0.UseVisualStyleBackColor = True
        '
        'Btn1
        '
        Me.Btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn1.Location = New System.Drawing.Point(9, 331)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(84, 64)
        Me.Btn1.TabIndex = 14
        Me.Btn1.TabStop = False
        Me.Btn1.Text = "1"
        Me.Btn1.UseVisualStyleBackColor = True
        '
        'Btn5
        '
        Me.Btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn5.Location = New System.Drawing.Point(276, 261)
        Me.Btn5.Name = "Btn5"
        Me.Btn5.Size = New System.Drawing.Size(84, 64)
        Me.Btn5.TabIndex = 13
        Me.Btn5.TabStop = False
        Me.Btn5.Text = "5"
        Me.Btn5.UseVisualStyleBackColor = True
        '
        'Btn4
        '
        Me.Btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn4.Location = New System.Drawing.Point(189, 261)
        Me.Btn4.Name = "Btn4"
        Me.Btn4.Size = New System.Drawing.Size(84, 64)
        Me.Btn4.TabIndex = 12
        Me.Btn4.TabStop = False
        Me.Btn4.Text = "4"
        Me.Btn4.UseVisualStyleBackColor = True
        '
        'Btn3
        '
        Me.Btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn3.Location = New System.Drawing.Point(99, 261)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Size = New System.Drawing.Size(84, 64)
        Me.Btn3.TabIndex = 11
        Me.Btn3.TabStop = False
        Me.Btn3.Text = "3"
        Me.Btn3.UseVisualStyleBackColor = True
        '
        'Btn2
        '
        Me.Btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn2.Location = New System.Drawing.Point(9, 261)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(84, 64)
        Me.Btn2.TabIndex = 10
        Me.Btn2.TabStop = False
        Me.Btn2.Text = "2"
        Me.Btn2.UseVisualStyleBackColor = True
        '
        'Btn6
        '
        Me.Btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn6.Location = New System.Drawing.Point(276, 191)
        Me.Btn6.Name = "Btn6"
        Me.Btn6.Size = New System.Drawing.Size(84, 64)
        Me.Btn6.TabIndex = 9
        Me.Btn6.TabStop = False
        Me.Btn6.Text = "6"
        Me.Btn6.UseVisualStyleBackColor = True
        '
        'Btn7
        '
        Me.Btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn7.Location = New System.Drawing.Point(189, 191)
        Me.Btn7.Name = "Btn7"
        Me.Btn7.Size = New System.Drawing.Size(84, 64)
        Me.Btn7.TabIndex = 8
        Me.Btn7.TabStop = False
        Me.Btn7.Text = "7"
        Me.Btn7.UseVisualStyleBackColor = True
        '
        'Btn8
        '
        Me.Btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn8.Location = New System.Drawing.Point(99, 191)
        Me.Btn8.Name = "Btn8"
        Me.Btn8.Size = New System.Drawing.Size(84, 64)
        Me.Btn8.TabIndex = 7
        Me.Btn8.TabStop = False
        Me.Btn8.Text = "8"
        Me.Btn8.UseVisualStyleBackColor = True
        '
        'Btn9
        '
        Me.Btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn9.Location = New System.Drawing.Point(9, 191)
        Me.Btn9.Name = "Btn9"
        Me.Btn9.Size = New System.Drawing.Size(84, 64)
        Me.Btn9.TabIndex = 6
        Me.Btn9.TabStop = False
        Me.Btn9.Text = "9"
        Me.Btn9.UseVisualStyleBackColor = True
        '
        'BtnPrice
        '
        Me.BtnPrice.Image = CType(resources.GetObject("BtnPrice.Image"), System.Drawing.Image)
        Me.BtnPrice.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPrice.Location = New System.Drawing.Point(249, 127)
        Me.BtnPrice.Name = "BtnPrice"
        Me.BtnPrice.Size = New System.Drawing.Size(111, 52)
        Me.BtnPrice.TabIndex = 5
        Me.BtnPrice.TabStop = False
        Me.BtnPrice.Text = "ราคา (F4)"
        Me.BtnPrice.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrice.UseVisualStyleBackColor = True
        '
        'BtnQuan
        '
        Me.BtnQuan.Image = CType(resources.GetObject("BtnQuan.Image"), System.Drawing.Image)
        Me.BtnQuan.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnQuan.Location = New System.Drawing.Point(129, 127)
        Me.BtnQuan.Name = "BtnQuan"
        Me.BtnQuan.Size = New System.Drawing.Size(114, 52)
        Me.BtnQuan.TabIndex = 4
        Me.BtnQuan.TabStop = False
        Me.BtnQuan.Text = "จำนวน (F3)"
        Me.BtnQuan.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnQuan.UseVisualStyleBackColor = True
        '
        'BtnRecivemoney
        '
        Me.BtnRecivemoney.Image = CType(resources.GetObject("BtnRecivemoney.Image"), System.Drawing.Image)
        Me.BtnRecivemoney.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRecivemoney.Location = New System.Drawing.Point(9, 127)
        Me.BtnRecivemoney.Name = "BtnRecivemoney"
        Me.BtnRecivemoney.Size = New System.Drawing.Size(114, 52)
        Me.BtnRecivemoney.TabIndex = 3
        Me.BtnRecivemoney.TabStop = False
        Me.BtnRecivemoney.Text = "รับเงิน (F2)"
        Me.BtnRecivemoney.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRecivemoney.UseVisualStyleBackColor = True
        '
        'BtnReduceall
        '
        Me.BtnReduceall.Image = CType(resources.GetObject("BtnReduceall.Image"), System.Drawing.Image)
        Me.BtnReduceall.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReduceall.Location = New System.Drawing.Point(249, 68)
        Me.BtnReduceall.Name = "BtnReduceall"
        Me.BtnReduceall.Size = New System.Drawing.Size(111, 52)
        Me.BtnReduceall.TabIndex = 2
        Me.BtnReduceall.TabStop = False
        Me.BtnReduceall.Text = "ส่วนลดรวม"
        Me.BtnReduceall.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReduceall.UseVisualStyleBackColor = True
        '
        'BtnPersoncode
        '
        Me.BtnPersoncode.Image = CType(resources.GetObject("BtnPersoncode.Image"), System.Drawing.Image)
        Me.BtnPersoncode.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPersoncode.Location = New System.Drawing.Point(129, 68)
        Me.BtnPersoncode.Name = "BtnPersoncode"
        Me.BtnPersoncode.Size = New System.Drawing.Size(114, 52)
        Me.BtnPersoncode.TabIndex = 1
        Me.BtnPersoncode.TabStop = False
        Me.BtnPersoncode.Text = "พนักงาน"
        Me.BtnPersoncode.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPersoncode.UseVisualStyleBackColor = True
        '
        'BtnArcode
        '
        Me.BtnArcode.Image = CType(resources.GetObject("BtnArcode.Image"), System.Drawing.Image)
        Me.BtnArcode.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnArcode.Location = New System.Drawing.Point(9, 68)
        Me.BtnArcode.Name = "BtnArcode"
        Me.BtnArcode.Size = New System.Drawing.Size(114, 53)
        Me.BtnArcode.TabIndex = 0
        Me.BtnArcode.TabStop = False
        Me.BtnArcode.Text = "ลูกค้า"
        Me.BtnArcode.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnArcode.UseVisualStyleBackColor = True
        '
        'PanelBlankTop
        '
        Me.PanelBlankTop.BackColor = System.Drawing.SystemColors.Control
        Me.PanelBlankTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBlankTop.Location = New System.Drawing.Point(0, 97)
        Me.PanelBlankTop.Name = "PanelBlankTop"
        Me.PanelBlankTop.Size = New System.Drawing.Size(656, 9)
        Me.PanelBlankTop.TabIndex = 21
        '
        'LabelTotalallshow
        '
        Me.LabelTotalallshow.BackColor = System.Drawing.Color.Black
        Me.LabelTotalallshow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTotalallshow.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTotalallshow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelTotalallshow.Location = New System.Drawing.Point(0, 0)
        Me.LabelTotalallshow.Name = "LabelTotalallshow"
        Me.LabelTotalallshow.Size = New System.Drawing.Size(648, 91)
        Me.LabelTotalallshow.TabIndex = 0
        Me.LabelTotalallshow.Text = "9.99"
        Me.LabelTotalallshow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelBlankLeft
        '
        Me.PanelBlankLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelBlankLeft.Location = New System.Drawing.Point(0, 106)
        Me.PanelBlankLeft.Name = "PanelBlankLeft"
        Me.PanelBlankLeft.Size = New System.Drawing.Size(8, 568)
        Me.PanelBlankLeft.TabIndex = 24
        '
        'PanelDisplay
        '
        Me.PanelDisplay.Controls.Add(Me.PanelList)
        Me.PanelDisplay.Controls.Add(Me.LabelTotalallshow)
        Me.PanelDisplay.Controls.Add(Me.Panel1)
        Me.PanelDisplay.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelDisplay.Location = New System.Drawing.Point(8, 106)
        Me.PanelDisplay.Name = "PanelDisplay"
        Me.PanelDisplay.Size = New System.Drawing.Size(648, 96)
        Me.PanelDisplay.TabIndex = 25
        '
        'PanelList
        '
        Me.PanelList.BackColor = System.Drawing.Color.Black
        Me.PanelList.Controls.Add(Me.LabelDrop)
        Me.PanelList.Controls.Add(Me.LbDrop)
        Me.PanelList.Controls.Add(Me.LabelQuan)
        Me.PanelList.Controls.Add(Me.LabelPartNo)
        Me.PanelList.Controls.Add(Me.LbPartNo)
        Me.PanelList.Controls.Add(Me.LbQuan)
        Me.PanelList.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelList.Location = New System.Drawing.Point(0, 0)
        Me.PanelList.Name = "PanelList"
        Me.PanelList.Size = New System.Drawing.Size(156, 91)
        Me.PanelList.TabIndex = 24
        '
        'LabelDrop
        '
        Me.LabelDrop.BackColor = System.Drawing.Color.Black
        Me.LabelDrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelDrop.ForeColor = System.Drawing.Color.White
        Me.LabelDrop.Location = New System.Drawing.Point(87, 59)
        Me.LabelDrop.Name = "LabelDrop"
        Me.LabelDrop.Size = New System.Drawing.Size(61, 20)
        Me.LabelDrop.TabIndex = 27
        Me.LabelDrop.Text = "99.99"
        '
        'LbDrop
        '
        Me.LbDrop.AutoSize = True
        Me.LbDrop.BackColor = System.Drawing.Color.Black
        Me.LbDrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDrop.ForeColor = System.Drawing.Color.White
        Me.LbDrop.Location = New System.Drawing.Point(6, 59)
        Me.LbDrop.Name = "LbDrop"
        Me.LbDrop.Size = New System.Drawing.Size(75, 20)
        Me.LbDrop.TabIndex = 26
        Me.LbDrop.Text = "พักการขาย"
        '
        'LabelQuan
        '
        Me.LabelQuan.BackColor = System.Drawing.Color.Black
        Me.LabelQuan.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelQuan.ForeColor = System.Drawing.Color.Lime
        Me.LabelQuan.Location = New System.Drawing.Point(87, 33)
        Me.LabelQuan.Name = "LabelQuan"
        Me.LabelQuan.Size = New System.Drawing.Size(61, 20)
        Me.LabelQuan.TabIndex = 25
        Me.LabelQuan.Text = "99.99"
        '
        'LabelPartNo
        '
        Me.LabelPartNo.BackColor = System.Drawing.Color.Black
        Me.LabelPartNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelPartNo.ForeColor = System.Drawing.Color.Yellow
        Me.LabelPartNo.Location = New System.Drawing.Point(87, 5)
        Me.LabelPartNo.Name = "LabelPartNo"
        Me.LabelPartNo.Size = New System.Drawing.Size(61, 20)
        Me.LabelPartNo.TabIndex = 24
        Me.LabelPartNo.Text = "99.99"
        '
        'LbPartNo
        '
        Me.LbPartNo.AutoSize = True
        Me.LbPartNo.BackColor = System.Drawing.Color.Black
        Me.LbPartNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPartNo.ForeColor = System.Drawing.Color.Yellow
        Me.LbPartNo.Location = New System.Drawing.Point(6, 5)
        Me.LbPartNo.Name = "LbPartNo"
        Me.LbPartNo.Size = New System.Drawing.Size(54, 20)
        Me.LbPartNo.TabIndex = 22
        Me.LbPartNo.Text = "รายการ"
        '
        'LbQuan
        '
        Me.LbQuan.AutoSize = True
        Me.LbQuan.BackColor = System.Drawing.Color.Black
        Me.LbQuan.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbQuan.ForeColor = System.Drawing.Color.Lime
        Me.LbQuan.Location = New System.Drawing.Point(8, 32)
        Me.LbQuan.Name = "LbQuan"
        Me.LbQuan.Size = New System.Drawing.Size(53, 20)
        Me.LbQuan.TabIndex = 23
        Me.LbQuan.Text = "จำนวน "
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(648, 5)
        Me.Panel1.TabIndex = 25
        '
        'PanelInfo
        '
        Me.PanelInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelInfo.Controls.Add(Me.LabelPoint)
        Me.PanelInfo.Controls.Add(Me.LbShowPoint)
        Me.PanelInfo.Controls.Add(Me.LabelArmember)
        Me.PanelInfo.Controls.Add(Me.ListDropsale)
        Me.PanelInfo.Controls.Add(Me.LabelPersonname)
        Me.PanelInfo.Controls.Add(Me.PictureShow)
        Me.PanelInfo.Controls.Add(Me.LabelArpricetype)
        Me.PanelInfo.Controls.Add(Me.LbArpricetype)
        Me.PanelInfo.Controls.Add(Me.LabelPromotioncode)
        Me.PanelInfo.Controls.Add(Me.LabelArname)
        Me.PanelInfo.Controls.Add(Me.LabelArcode)
        Me.PanelInfo.Controls.Add(Me.LabelTimes)
        Me.PanelInfo.Controls.Add(Me.LabelDays)
        Me.PanelInfo.Controls.Add(Me.LabelDocno)
        Me.PanelInfo.Controls.Add(Me.LabelSaletype)
        Me.PanelInfo.Controls.Add(Me.LbSaletype)
        Me.PanelInfo.Controls.Add(Me.LabelPersoncode)
        Me.PanelInfo.Controls.Add(Me.LbPerson)
        Me.PanelInfo.Controls.Add(Me.LabelTaxtype)
        Me.PanelInfo.Controls.Add(Me.LbTaxtype)
        Me.PanelInfo.Controls.Add(Me.LbPromotioncode)
        Me.PanelInfo.Controls.Add(Me.LbArname)
        Me.PanelInfo.Controls.Add(Me.LbArcode)
        Me.PanelInfo.Controls.Add(Me.LbTimes)
        Me.PanelInfo.Controls.Add(Me.LbDays)
        Me.PanelInfo.Controls.Add(Me.LbDocno)
        Me.PanelInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelInfo.Location = New System.Drawing.Point(8, 202)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(648, 145)
        Me.PanelInfo.TabIndex = 26
        '
        'LabelPoint
        '
        Me.LabelPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelPoint.ForeColor = System.Drawing.Color.Black
        Me.LabelPoint.Location = New System.Drawing.Point(545, 114)
        Me.LabelPoint.Name = "LabelPoint"
        Me.LabelPoint.Size = New System.Drawing.Size(97, 20)
        Me.LabelPoint.TabIndex = 61
        Me.LabelPoint.Text = "999"
        '
        'LbShowPoint
        '
        Me.LbShowPoint.AutoSize = True
        Me.LbShowPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbShowPoint.ForeColor = System.Drawing.Color.Blue
        Me.LbShowPoint.Location = New System.Drawing.Point(463, 114)
        Me.LbShowPoint.Name = "LbShowPoint"
        Me.LbShowPoint.Size = New System.Drawing.Size(70, 20)
        Me.LbShowPoint.TabIndex = 60
        Me.LbShowPoint.Text = "แต้มสะสม"
        '
        'LabelArmember
        '
        Me.LabelArmember.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelArmember.ForeColor = System.Drawing.Color.Black
        Me.LabelArmember.Location = New System.Drawing.Point(178, 45)
        Me.LabelArmember.Name = "LabelArmember"
        Me.LabelArmember.Size = New System.Drawing.Size(20, 20)
        Me.LabelArmember.TabIndex = 59
        Me.LabelArmember.Text = "N"
        Me.LabelArmember.Visible = False
        '
        'ListDropsale
        '
        Me.ListDropsale.FormattingEnabled = True
        Me.ListDropsale.Location = New System.Drawing.Point(580, 9)
        Me.ListDropsale.Name = "ListDropsale"
        Me.ListDropsale.Size = New System.Drawing.Size(62, 95)
        Me.ListDropsale.TabIndex = 58
        Me.ListDropsale.Visible = False
        '
        'LabelPersonname
        '
        Me.LabelPersonname.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelPersonname.ForeColor = System.Drawing.Color.Black
        Me.LabelPersonname.Location = New System.Drawing.Point(285, 114)
        Me.LabelPersonname.Name = "LabelPersonname"
        Me.LabelPersonname.Size = New System.Drawing.Size(172, 20)
        Me.LabelPersonname.TabIndex = 57
        Me.LabelPersonname.Text = "XXXXXXX"
        '
        'PictureShow
        '
        Me.PictureShow.Image = CType(resources.GetObject("PictureShow.Image"), System.Drawing.Image)
        Me.PictureShow.Location = New System.Drawing.Point(652, 0)
        Me.PictureShow.Name = "PictureShow"
        Me.PictureShow.Size = New System.Drawing.Size(252, 145)
        Me.PictureShow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureShow.TabIndex = 56
        Me.PictureShow.TabStop = False
        '
        'LabelArpricetype
        '
        Me.LabelArpricetype.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelArpricetype.ForeColor = System.Drawing.Color.Black
        Me.LabelArpricetype.Location = New System.Drawing.Point(545, 83)
        Me.LabelArpricetype.Name = "LabelArpricetype"
        Me.LabelArpricetype.Size = New System.Drawing.Size(38, 20)
        Me.LabelArpricetype.TabIndex = 55
        Me.LabelArpricetype.Text = "A"
        '
        'LbArpricetype
        '
        Me.LbArpricetype.AutoSize = True
        Me.LbArpricetype.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArpricetype.ForeColor = System.Drawing.Color.Blue
        Me.LbArpricetype.Location = New System.Drawing.Point(463, 83)
        Me.LbArpricetype.Name = "LbArpricetype"
        Me.LbArpricetype.Size = New System.Drawing.Size(65, 20)
        Me.LbArpricetype.TabIndex = 54
        Me.LbArpricetype.Text = "ราคาที่ใช้"
        '
        'LabelPromotioncode
        '
        Me.LabelPromotioncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelPromotioncode.ForeColor = System.Drawing.Color.Black
        Me.LabelPromotioncode.Location = New System.Drawing.Point(92, 82)
        Me.LabelPromotioncode.Name = "LabelPromotioncode"
        Me.LabelPromotioncode.Size = New System.Drawing.Size(106, 20)
        Me.LabelPromotioncode.TabIndex = 53
        Me.LabelPromotioncode.Text = "PR00001"
        '
        'LabelArname
        '
        Me.LabelArname.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelArname.ForeColor = System.Drawing.Color.Black
        Me.LabelArname.Location = New System.Drawing.Point(285, 45)
        Me.LabelArname.Name = "LabelArname"
        Me.LabelArname.Size = New System.Drawing.Size(357, 20)
        Me.LabelArname.TabIndex = 52
        Me.LabelArname.Text = "Demo Customer Ltd."
        '
        'LabelArcode
        '
        Me.LabelArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelArcode.ForeColor = System.Drawing.Color.Black
        Me.LabelArcode.Location = New System.Drawing.Point(92, 45)
        Me.LabelArcode.Name = "LabelArcode"
        Me.LabelArcode.Size = New System.Drawing.Size(106, 20)
        Me.LabelArcode.TabIndex = 51
        Me.LabelArcode.Text = "AR00001"
        '
        'LabelTimes
        '
        Me.LabelTimes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTimes.ForeColor = System.Drawing.Color.Black
        Me.LabelTimes.Location = New System.Drawing.Point(506, 10)
        Me.LabelTimes.Name = "LabelTimes"
        Me.LabelTimes.Size = New System.Drawing.Size(72, 20)
        Me.LabelTimes.TabIndex = 49
        Me.LabelTimes.Text = "15:00:00"
        '
        'LabelDays
        '
        Me.LabelDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelDays.ForeColor = System.Drawing.Color.Black
        Me.LabelDays.Location = New System.Drawing.Point(285, 9)
        Me.LabelDays.Name = "LabelDays"
        Me.LabelDays.Size = New System.Drawing.Size(107, 20)
        Me.LabelDays.TabIndex = 48
        Me.LabelDays.Text = "01/01/2555"
        '
        'LabelDocno
        '
        Me.LabelDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelDocno.ForeColor = System.Drawing.Color.Black
        Me.LabelDocno.Location = New System.Drawing.Point(92, 10)
        Me.LabelDocno.Name = "LabelDocno"
        Me.LabelDocno.Size = New System.Drawing.Size(106, 20)
        Me.LabelDocno.TabIndex = 47
        Me.LabelDocno.Text = "SA00001"
        '
        'LabelSaletype
        '
        Me.LabelSaletype.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelSaletype.ForeColor = System.Drawing.Color.Black
        Me.LabelSaletype.Location = New System.Drawing.Point(92, 114)
        Me.LabelSaletype.Name = "LabelSaletype"
        Me.LabelSaletype.Size = New System.Drawing.Size(84, 20)
        Me.LabelSaletype.TabIndex = 46
        Me.LabelSaletype.Text = "สด"
        '
        'LbSaletype
        '
        Me.LbSaletype.AutoSize = True
        Me.LbSaletype.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaletype.ForeColor = System.Drawing.Color.Blue
        Me.LbSaletype.Location = New System.Drawing.Point(3, 114)
        Me.LbSaletype.Name = "LbSaletype"
        Me.LbSaletype.Size = New System.Drawing.Size(83, 20)
        Me.LbSaletype.TabIndex = 45
        Me.LbSaletype.Text = "ชนิดการขาย"
        '
        'LabelPersoncode
        '
        Me.LabelPersoncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelPersoncode.ForeColor = System.Drawing.Color.Black
        Me.LabelPersoncode.Location = New System.Drawing.Point(178, 114)
        Me.LabelPersoncode.Name = "LabelPersoncode"
        Me.LabelPersoncode.Size = New System.Drawing.Size(42, 20)
        Me.LabelPersoncode.TabIndex = 44
        Me.LabelPersoncode.Text = "XXXXX"
        Me.LabelPersoncode.Visible = False
        '
        'LbPerson
        '
        Me.LbPerson.AutoSize = True
        Me.LbPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPerson.ForeColor = System.Drawing.Color.Blue
        Me.LbPerson.Location = New System.Drawing.Point(218, 114)
        Me.LbPerson.Name = "LbPerson"
        Me.LbPerson.Size = New System.Drawing.Size(60, 20)
        Me.LbPerson.TabIndex = 43
        Me.LbPerson.Text = "พนักงาน"
        '
        'LabelTaxtype
        '
        Me.LabelTaxtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTaxtype.ForeColor = System.Drawing.Color.Black
        Me.LabelTaxtype.Location = New System.Drawing.Point(285, 82)
        Me.LabelTaxtype.Name = "LabelTaxtype"
        Me.LabelTaxtype.Size = New System.Drawing.Size(172, 20)
        Me.LabelTaxtype.TabIndex = 42
        Me.LabelTaxtype.Text = "1 = สินค้ารวมภาษี"
        '
        'LbTaxtype
        '
        Me.LbTaxtype.AutoSize = True
        Me.LbTaxtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxtype.ForeColor = System.Drawing.Color.Blue
        Me.LbTaxtype.Location = New System.Drawing.Point(218, 82)
        Me.LbTaxtype.Name = "LbTaxtype"
        Me.LbTaxtype.Size = New System.Drawing.Size(61, 20)
        Me.LbTaxtype.TabIndex = 41
        Me.LbTaxtype.Text = "ชนิดภาษี"
        '
        'LbPromotioncode
        '
        Me.LbPromotioncode.AutoSize = True
        Me.LbPromotioncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPromotioncode.ForeColor = System.Drawing.Color.Blue
        Me.LbPromotioncode.Location = New System.Drawing.Point(3, 82)
        Me.LbPromotioncode.Name = "LbPromotioncode"
        Me.LbPromotioncode.Size = New System.Drawing.Size(67, 20)
        Me.LbPromotioncode.TabIndex = 35
        Me.LbPromotioncode.Text = "โปรโมชั่น"
        '
        'LbArname
        '
        Me.LbArname.AutoSize = True
        Me.LbArname.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArname.ForeColor = System.Drawing.Color.Blue
        Me.LbArname.Location = New System.Drawing.Point(218, 45)
        Me.LbArname.Name = "LbArname"
        Me.LbArname.Size = New System.Drawing.Size(26, 20)
        Me.LbArname.TabIndex = 33
        Me.LbArname.Text = "ชื่อ"
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.ForeColor = System.Drawing.Color.Blue
        Me.LbArcode.Location = New System.Drawing.Point(3, 45)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(66, 20)
        Me.LbArcode.TabIndex = 31
        Me.LbArcode.Text = "รหัสลูกค้า"
        '
        'LbTimes
        '
        Me.LbTimes.AutoSize = True
        Me.LbTimes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTimes.ForeColor = System.Drawing.Color.Blue
        Me.LbTimes.Location = New System.Drawing.Point(463, 10)
        Me.LbTimes.Name = "LbTimes"
        Me.LbTimes.Size = New System.Drawing.Size(37, 20)
        Me.LbTimes.TabIndex = 26
        Me.LbTimes.Text = "เวลา"
        '
        'LbDays
        '
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.ForeColor = System.Drawing.Color.Blue
        Me.LbDays.Location = New System.Drawing.Point(218, 10)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(35, 20)
        Me.LbDays.TabIndex = 23
        Me.LbDays.Text = "วันที่"
        '
        'LbDocno
        '
        Me.LbDocno.AutoSize = True
        Me.LbDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocno.ForeColor = System.Drawing.Color.Blue
        Me.LbDocno.Location = New System.Drawing.Point(3, 10)
        Me.LbDocno.Name = "LbDocno"
        Me.LbDocno.Size = New System.Drawing.Size(87, 20)
        Me.LbDocno.TabIndex = 21
        Me.LbDocno.Text = "เลขที่เอกสาร"
        '
        'PanelGrid
        '
        Me.PanelGrid.Controls.Add(Me.GridControl)
        Me.PanelGrid.Controls.Add(Me.Panel3)
        Me.PanelGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGrid.Location = New System.Drawing.Point(8, 347)
        Me.PanelGrid.Name = "PanelGrid"
        Me.PanelGrid.Size = New System.Drawing.Size(648, 327)
        Me.PanelGrid.TabIndex = 27
        '
        'GridControl
        '
        Me.GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl.Location = New System.Drawing.Point(0, 5)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpQuan, Me.RpPrice, Me.RpReduceitemmoney, Me.RepositoryItemTextEdit1})
        Me.GridControl.Size = New System.Drawing.Size(648, 322)
        Me.GridControl.TabIndex = 6
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        Me.GridView.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridView.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridView.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridView.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridView.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridView.Appearance.Empty.Options.UseBackColor = True
        Me.GridView.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridView.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridView.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridView.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridView.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridView.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridView.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridView.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridView.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridView.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridView.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridView.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridView.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridView.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridView.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridView.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridView.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridView.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridView.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridView.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridView.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridView.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridView.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridView.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridView.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridView.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridView.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridView.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridView.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridView.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridView.Appearance.GroupRow.Options.UseFont = True
        Me.GridView.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridView.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridView.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridView.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridView.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridView.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridView.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridView.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.OddRow.Options.UseBackColor = True
        Me.GridView.Appearance.OddRow.Options.UseForeColor = True
        Me.GridView.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridView.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridView.Appearance.Preview.Options.UseBackColor = True
        Me.GridView.Appearance.Preview.Options.UseForeColor = True
        Me.GridView.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.Row.Options.UseBackColor = True
        Me.GridView.Appearance.Row.Options.UseFont = True
        Me.GridView.Appearance.Row.Options.UseForeColor = True
        Me.GridView.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridView.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridView.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridView.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridView.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridView.Appearance.VertLine.Options.UseBackColor = True
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Stcode, Me.Stdes, Me.Stgroupcode, Me.Stitem, Me.Usecount, Me.Stcut, Me.Locationcode, Me.Cuttype, Me.Costtype, Me.Stminus, Me.SNtype, Me.SNshow, Me.SN, Me.Quan, Me.Stquan, Me.Price, Me.Sumprice, Me.Cost, Me.Sumcost, Me.Reduceitempercent, Me.Reduceitemmoney, Me.Amount, Me.Freestatus, Me.Freelink, Me.SNLocation, Me.Stcarditem, Me.Saleacc, Me.Vatcalc})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.EnableAppearanceOddRow = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.OptionsView.ShowIndicator = False
        Me.GridView.PaintStyleName = "Office2003"
        Me.GridView.RowHeight = 29
        Me.GridView.ScrollStyle = DevExpress.XtraGrid.Views.Grid.ScrollStyleFlags.LiveVertScroll
        '
        'Item
        '
        Me.Item.Caption = "Item"
        Me.Item.FieldName = "Item"
        Me.Item.Name = "Item"
        '
        'Stcode
        '
        Me.Stcode.Caption = "รหัสสินค้า"
        Me.Stcode.FieldName = "Stcode"
        Me.Stcode.Name = "Stcode"
        Me.Stcode.OptionsColumn.AllowEdit = False
        Me.Stcode.OptionsColumn.AllowFocus = False
        Me.Stcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stcode.OptionsFilter.AllowAutoFilter = False
        Me.Stcode.OptionsFilter.AllowFilter = False
        Me.Stcode.Visible = True
        Me.Stcode.VisibleIndex = 0
        Me.Stcode.Width = 68
        '
        'Stdes
        '
        Me.Stdes.Caption = "รายการ"
        Me.Stdes.FieldName = "Stdes"
        Me.Stdes.Name = "Stdes"
        Me.Stdes.OptionsColumn.AllowEdit = False
        Me.Stdes.OptionsColumn.AllowFocus = False
        Me.Stdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stdes.OptionsFilter.AllowAutoFilter = False
        Me.Stdes.OptionsFilter.AllowFilter = False
        Me.Stdes.Visible = True
        Me.Stdes.VisibleIndex = 1
        Me.Stdes.Width = 210
        '
        'Stgroupcode
        '
        Me.Stgroupcode.Caption = "Stgroupcode"
        Me.Stgroupcode.FieldName = "Stgroupcode"
        Me.Stgroupcode.Name = "Stgroupcode"
        '
        'Stitem
        '
        Me.Stitem.Caption = "รหัสหน่วยนับ"
        Me.Stitem.FieldName = "Stitem"
        Me.Stitem.Name = "Stitem"
        '
        'Usecount
        '
        Me.Usecount.Caption = "หน่วยนับ"
        Me.Usecount.FieldName = "Usecount"
        Me.Usecount.Name = "Usecount"
        Me.Usecount.OptionsColumn.AllowEdit = False
        Me.Usecount.OptionsColumn.AllowFocus = False
        Me.Usecount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Usecount.OptionsFilter.AllowAutoFilter = False
        Me.Usecount.OptionsFilter.AllowFilter = False
        Me.Usecount.Visible = True
        Me.Usecount.VisibleIndex = 3
        Me.Usecount.Width = 51
        '
        'Stcut
        '
        Me.Stcut.Caption = "อัตราส่วนตัดสต๊อก"
        Me.Stcut.FieldName = "Stcut"
        Me.Stcut.Name = "Stcut"
        '
        'Locationcode
        '
        Me.Locationcode.Caption = "Locationcode"
        Me.Locationcode.FieldName = "Locationcode"
        Me.Locationcode.Name = "Locationcode"
        '
        'Cuttype
        '
        Me.Cuttype.Caption = "Cuttype"
        Me.Cuttype.FieldName = "Cuttype"
        Me.Cuttype.Name = "Cuttype"
        '
        'Costtype
        '
        Me.Costtype.Caption = "Costtype"
        Me.Costtype.FieldName = "Costtype"
        Me.Costtype.Name = "Costtype"
        '
        'Stminus
        '
        Me.Stminus.Caption = "Stminus"
        Me.Stminus.FieldName = "Stminus"
        Me.Stminus.Name = "Stminus"
        '
        'SNtype
        '
        Me.SNtype.Caption = "SNtype"
        Me.SNtype.FieldName = "SNtype"
        Me.SNtype.Name = "SNtype"
        '
        'SNshow
        '
        Me.SNshow.Caption = "SNshow"
        Me.SNshow.FieldName = "SNshow"
        Me.SNshow.Name = "SNshow"
        '
        'SN
        '
        Me.SN.Caption = "SN"
        Me.SN.FieldName = "SN"
        Me.SN.Name = "SN"
        Me.SN.OptionsColumn.AllowEdit = False
        Me.SN.OptionsColumn.AllowFocus = False
        Me.SN.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.SN.OptionsFilter.AllowAutoFilter = False
        Me.SN.OptionsFilter.AllowFilter = False
        Me.SN.Visible = True
        Me.SN.VisibleIndex = 2
        Me.SN.Width = 64
        '
        'Quan
        '
        Me.Quan.Caption = "จำนวน"
        Me.Quan.ColumnEdit = Me.RpQuan
        Me.Quan.FieldName = "Quan"
        Me.Quan.Name = "Quan"
        Me.Quan.OptionsColumn.AllowEdit = False
        Me.Quan.OptionsColumn.AllowFocus = False
        Me.Quan.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Quan.OptionsFilter.AllowAutoFilter = False
        Me.Quan.OptionsFilter.AllowFilter = False
        Me.Quan.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Quan.Visible = True
        Me.Quan.VisibleIndex = 4
        Me.Quan.Width = 42
        '
        'RpQuan
        '
        Me.RpQuan.AutoHeight = False
        Me.RpQuan.DisplayFormat.FormatString = "n2"
        Me.RpQuan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.EditFormat.FormatString = "n2"
        Me.RpQuan.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.Name = "RpQuan"
        '
        'Stquan
        '
        Me.Stquan.Caption = "Stquan"
        Me.Stquan.FieldName = "Stquan"
        Me.Stquan.Name = "Stquan"
        '
        'Price
        '
        Me.Price.Caption = "ราคา/@"
        Me.Price.ColumnEdit = Me.RpPrice
        Me.Price.FieldName = "Price"
        Me.Price.Name = "Price"
        Me.Price.OptionsColumn.AllowEdit = False
        Me.Price.OptionsColumn.AllowFocus = False
        Me.Price.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Price.OptionsFilter.AllowAutoFilter = False
        Me.Price.OptionsFilter.AllowFilter = False
        Me.Price.Visible = True
        Me.Price.VisibleIndex = 5
        Me.Price.Width = 42
        '
        'RpPrice
        '
        Me.RpPrice.AutoHeight = False
        Me.RpPrice.DisplayFormat.FormatString = "n2"
        Me.RpPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.EditFormat.FormatString = "n2"
        Me.RpPrice.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.Name = "RpPrice"
        '
        'Sumprice
        '
        Me.Sumprice.Caption = "Sumprice"
        Me.Sumprice.FieldName = "Sumprice"
        Me.Sumprice.Name = "Sumprice"
        Me.Sumprice.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        '
        'Cost
        '
        Me.Cost.Caption = "Cost"
        Me.Cost.FieldName = "Cost"
        Me.Cost.Name = "Cost"
        '
        'Sumcost
        '
        Me.Sumcost.Caption = "Sumcost"
        Me.Sumcost.FieldName = "Sumcost"
        Me.Sumcost.Name = "Sumcost"
        Me.Sumcost.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        '
        'Reduceitempercent
        '
        Me.Reduceitempercent.Caption = "Reduceitempercent"
        Me.Reduceitempercent.FieldName = "Reduceitempercent"
        Me.Reduceitempercent.Name = "Reduceitempercent"
        '
        'Reduceitemmoney
        '
        Me.Reduceitemmoney.Caption = "ส่วนลด"
        Me.Reduceitemmoney.ColumnEdit = Me.RpReduceitemmoney
        Me.Reduceitemmoney.FieldName = "Reduceitemmoney"
        Me.Reduceitemmoney.Name = "Reduceitemmoney"
        Me.Reduceitemmoney.OptionsColumn.AllowEdit = False
        Me.Reduceitemmoney.OptionsColumn.AllowFocus = False
        Me.Reduceitemmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Reduceitemmoney.OptionsFilter.AllowAutoFilter = False
        Me.Reduceitemmoney.OptionsFilter.AllowFilter = False
        Me.Reduceitemmoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Reduceitemmoney.Visible = True
        Me.Reduceitemmoney.VisibleIndex = 6
        Me.Reduceitemmoney.Width = 42
        '
        'RpReduceitemmoney
        '
        Me.RpReduceitemmoney.AutoHeight = False
        Me.RpReduceitemmoney.DisplayFormat.FormatString = "n2"
        Me.RpReduceitemmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduceitemmoney.EditFormat.FormatString = "n2"
        Me.RpReduceitemmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduceitemmoney.Name = "RpReduceitemmoney"
        '
        'Amount
        '
        Me.Amount.Caption = "รวมเงิน"
        Me.Amount.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.Amount.FieldName = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.OptionsColumn.AllowEdit = False
        Me.Amount.OptionsColumn.AllowFocus = False
        Me.Amount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Amount.OptionsFilter.AllowAutoFilter = False
        Me.Amount.OptionsFilter.AllowFilter = False
        Me.Amount.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Amount.Visible = True
        Me.Amount.VisibleIndex = 7
        Me.Amount.Width = 59
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'Freestatus
        '
        Me.Freestatus.Caption = "Freestatus"
        Me.Freestatus.FieldName = "Freestatus"
        Me.Freestatus.Name = "Freestatus"
        '
        'Freelink
        '
        Me.Freelink.Caption = "Freelink"
        Me.Freelink.FieldName = "Freelink"
        Me.Freelink.Name = "Freelink"
        '
        'SNLocation
        '
        Me.SNLocation.Caption = "SNLocation"
        Me.SNLocation.FieldName = "SNLocation"
        Me.SNLocation.Name = "SNLocation"
        '
        'Stcarditem
        '
        Me.Stcarditem.Caption = "Stcarditem"
        Me.Stcarditem.FieldName = "Stcarditem"
        Me.Stcarditem.Name = "Stcarditem"
        '
        'Saleacc
        '
        Me.Saleacc.Caption = "Saleacc"
        Me.Saleacc.FieldName = "Saleacc"
        Me.Saleacc.Name = "Saleacc"
        '
        'Vatcalc
        '
        Me.Vatcalc.Caption = "*"
        Me.Vatcalc.FieldName = "Vatcalc"
        Me.Vatcalc.Name = "Vatcalc"
        Me.Vatcalc.OptionsColumn.AllowEdit = False
        Me.Vatcalc.OptionsColumn.AllowFocus = False
        Me.Vatcalc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Vatcalc.OptionsFilter.AllowAutoFilter = False
        Me.Vatcalc.OptionsFilter.AllowFilter = False
        Me.Vatcalc.Visible = True
        Me.Vatcalc.VisibleIndex = 8
        Me.Vatcalc.Width = 30
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(648, 5)
        Me.Panel3.TabIndex = 7
        '
        'Winsock
        '
        Me.Winsock.BufferSize = 8192
        Me.Winsock.LegacySupport = False
        Me.Winsock.LocalPort = 8080
        Me.Winsock.MaxPendingConnections = 1
        Me.Winsock.Protocol = Winsock2007.WinsockProtocols.Tcp
        Me.Winsock.RemotePort = 8080
        Me.Winsock.RemoteServer = "localhost"
        '
        'Frm_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.PanelGrid)
        Me.Controls.Add(Me.PanelInfo)
        Me.Controls.Add(Me.PanelDisplay)
        Me.Controls.Add(Me.PanelBlankLeft)
        Me.Controls.Add(Me.PanelBlankTop)
        Me.Controls.Add(Me.PanelKeypad)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PanelEx)
        Me.Controls.Add(Me.MainRibbonControl)
        Me.Controls.Add(Me.MainStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Frm_main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ObdaBex.NET"
        Me.MainStatus.ResumeLayout(False)
        Me.MainStatus.PerformLayout()
        CType(Me.PanelEx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PanelTotal.ResumeLayout(False)
        Me.PanelBtn.ResumeLayout(False)
        Me.PanelKeypad.ResumeLayout(False)
        Me.PanelKeypad.PerformLayout()
        CType(Me.PictureWinsockOFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureWinsockON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDisplay.ResumeLayout(False)
        Me.PanelList.ResumeLayout(False)
        Me.PanelList.PerformLayout()
        Me.PanelInfo.ResumeLayout(False)
        Me.PanelInfo.PerformLayout()
        CType(Me.PictureShow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelGrid.ResumeLayout(False)
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
