Partial Class Frm_main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_main))
        Me.MainRibbonControl = New DevComponents.DotNetBar.RibbonControl()
        Me.RibbonPanel1 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnRepBasiccode = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnBarcode = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnSalecode = New DevComponents.DotNetBar.ButtonX()
        Me.mnuPersoncode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRoundcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuPromotionreduce = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuPromotionfree = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuSetaccount = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnStcode = New DevComponents.DotNetBar.ButtonX()
        Me.mnuLocationcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuStgroupcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuBrandcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuColorcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuClasscode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuStcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuProjectcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuOpencode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuAdjustprice = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuUpdatestock = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuAdjuststdcost = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnApcode = New DevComponents.DotNetBar.ButtonX()
        Me.mnuApgroupcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuApcode = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnArcode = New DevComponents.DotNetBar.ButtonX()
        Me.mnuArgroupcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuArcode = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonPanel2 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnRepcash = New DevComponents.DotNetBar.ButtonX()
        Me.mnuRepSalecash = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepCashmoney = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnRepsale = New DevComponents.DotNetBar.ButtonX()
        Me.mnuRepSale = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepSaledetail = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepSaleanalysis = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepPresale = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepArdeposit = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnArdeposit = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnSale = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnPresale = New DevComponents.DotNetBar.ButtonX()
        Me.RibbonPanel3 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnHoldtax = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnReprecvive = New DevComponents.DotNetBar.ButtonX()
        Me.mnuRepRecv = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepRecvdetail = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepRecvanalysis = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepPO = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepApdeposit = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnApdeposit = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnRecv = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnPO = New DevComponents.DotNetBar.ButtonX()
        Me.RibbonPanel4 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnStockprocess = New DevComponents.DotNetBar.ButtonX()
        Me.mnuStockprocess = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuCheckstocktotal = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnSet = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnRepstock = New DevComponents.DotNetBar.ButtonX()
        Me.mnuRepStcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepStcodeanalysis = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepOpen = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepRecvother = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepTransfers = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepStset = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnTransfer = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnOpen = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnRecvother = New DevComponents.DotNetBar.ButtonX()
        Me.RibbonPanel6 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnCalcinvoice = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnArinvoice = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnRepArcard = New DevComponents.DotNetBar.ButtonX()
        Me.mnuRepArcard = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepArinvoice = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepAradd = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepArreduce = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnAradd = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnArreduce = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnArpay = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnArcard = New DevComponents.DotNetBar.ButtonX()
        Me.RibbonPanel7 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnRepApcard = New DevComponents.DotNetBar.ButtonX()
        Me.mnuRepApcard = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepApadd = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepApreduce = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnApadd = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnApreduce = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnAppay = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnApcard = New DevComponents.DotNetBar.ButtonX()
        Me.RibbonPanel5 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnProgramlog = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnDocno = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnCompany = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnPermit = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnUsercode = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnDBConfig = New DevComponents.DotNetBar.ButtonX()
        Me.mnuImportData = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuExportdata = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuBackupdata = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuBranchcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuAccDBConnect = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonTabItem1 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem2 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem3 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem4 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem5 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem6 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem7 = New DevComponents.DotNetBar.RibbonTabItem()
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
        Me.ButtonItemUnregis = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemWeb = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemExit = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnAbout = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnHelp = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnLang = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnCal = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnHide = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnExit = New DevComponents.DotNetBar.ButtonItem()
        Me.MainStatus = New System.Windows.Forms.StatusStrip()
        Me.LangStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UserStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.AccountLinkStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ExplorerBar = New DevComponents.DotNetBar.ExplorerBar()
        Me.MainGroup = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.BtnQ1 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ2 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ3 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ4 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ6 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ7 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ8 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ9 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ5 = New DevComponents.DotNetBar.ButtonItem()
        Me.UtilityGroup = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.BtnQConnect = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQLogin = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQWeb = New DevComponents.DotNetBar.ButtonItem()
        Me.TimerLogin = New System.Windows.Forms.Timer(Me.components)
        Me.TimerClose = New System.Windows.Forms.Timer(Me.components)
        Me.TimerShowLang = New System.Windows.Forms.Timer(Me.components)
        Me.DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.StyleManager = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.MainRibbonControl.SuspendLayout()
        Me.RibbonPanel1.SuspendLayout()
        Me.RibbonPanel2.SuspendLayout()
        Me.RibbonPanel3.SuspendLayout()
        Me.RibbonPanel4.SuspendLayout()
        Me.RibbonPanel6.SuspendLayout()
        Me.RibbonPanel7.SuspendLayout()
        Me.RibbonPanel5.SuspendLayout()
        Me.MainStatus.SuspendLayout()
        CType(Me.ExplorerBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainRibbonControl
        '
        Me.MainRibbonControl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MainRibbonControl.CaptionVisible = True
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel1)
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel7)
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel6)
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel2)
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel3)
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel4)
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel5)
        Me.MainRibbonControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.MainRibbonControl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.MainRibbonControl.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RibbonTabItem1, Me.RibbonTabItem2, Me.RibbonTabItem3, Me.RibbonTabItem4, Me.RibbonTabItem5, Me.RibbonTabItem6, Me.RibbonTabItem7})
        Me.MainRibbonControl.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.MainRibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.MainRibbonControl.Name = "MainRibbonControl"
        Me.MainRibbonControl.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MainRibbonControl.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.StartButton, Me.ControlBtnAbout, Me.ControlBtnHelp, Me.ControlBtnLang, Me.ControlBtnCal, Me.ControlBtnHide, Me.ControlBtnExit})
        Me.MainRibbonControl.Size = New System.Drawing.Size(1195, 99)
        Me.MainRibbonControl.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.MainRibbonControl.TabIndex = 7
        Me.MainRibbonControl.UseCustomizeDialog = False
        '
        'RibbonPanel1
        '
        Me.RibbonPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel1.Controls.Add(Me.ToolsBtnRepBasiccode)
        Me.RibbonPanel1.Controls.Add(Me.ToolsBtnBarcode)
        Me.RibbonPanel1.Controls.Add(Me.ToolsBtnSalecode)
        Me.RibbonPanel1.Controls.Add(Me.ToolsBtnStcode)
        Me.RibbonPanel1.Controls.Add(Me.ToolsBtnApcode)
        Me.RibbonPanel1.Controls.Add(Me.ToolsBtnArcode)
        Me.RibbonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel1.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel1.Size = New System.Drawing.Size(1195, 41)
        Me.RibbonPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel1.TabIndex = 1
        '
        'ToolsBtnRepBasiccode
        '
        Me.ToolsBtnRepBasiccode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRepBasiccode.AutoExpandOnClick = True
        Me.ToolsBtnRepBasiccode.Image = CType(resources.GetObject("ToolsBtnRepBasiccode.Image"), System.Drawing.Image)
        Me.ToolsBtnRepBasiccode.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnRepBasiccode.Name = "ToolsBtnRepBasiccode"
        Me.ToolsBtnRepBasiccode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRepBasiccode.TabIndex = 12
        Me.ToolsBtnRepBasiccode.Text = "รายงานข้อมูลพื้นฐาน"
        '
        'ToolsBtnBarcode
        '
        Me.ToolsBtnBarcode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnBarcode.AutoExpandOnClick = True
        Me.ToolsBtnBarcode.Image = CType(resources.GetObject("ToolsBtnBarcode.Image"), System.Drawing.Image)
        Me.ToolsBtnBarcode.Location = New System.Drawing.Point(854, 1)
        Me.ToolsBtnBarcode.Name = "ToolsBtnBarcode"
        Me.ToolsBtnBarcode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnBarcode.TabIndex = 10
        Me.ToolsBtnBarcode.Text = "พิมพ์บาร์โค๊ด"
        '
        'ToolsBtnSalecode
        '
        Me.ToolsBtnSalecode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnSalecode.AutoExpandOnClick = True
        Me.ToolsBtnSalecode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToolsBtnSalecode.Image = CType(resources.GetObject("ToolsBtnSalecode.Image"), System.Drawing.Image)
        Me.ToolsBtnSalecode.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnSalecode.Name = "ToolsBtnSalecode"
        Me.ToolsBtnSalecode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnSalecode.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuPersoncode, Me.mnuRoundcode, Me.mnuPromotionreduce, Me.mnuPromotionfree, Me.mnuSetaccount})
        Me.ToolsBtnSalecode.TabIndex = 4
        Me.ToolsBtnSalecode.Text = "รหัสพื้นฐานการขาย"
        '
        'mnuPersoncode
        '
        Me.mnuPersoncode.GlobalItem = False
        Me.mnuPersoncode.Name = "mnuPersoncode"
        Me.mnuPersoncode.Text = "บันทึกรหัสพนักงาน"
        '
        'mnuRoundcode
        '
        Me.mnuRoundcode.GlobalItem = False
        Me.mnuRoundcode.Name = "mnuRoundcode"
        Me.mnuRoundcode.Text = "บันทึกรหัสรอบการขาย"
        '
        'mnuPromotionreduce
        '
        Me.mnuPromotionreduce.GlobalItem = False
        Me.mnuPromotionreduce.Name = "mnuPromotionreduce"
        Me.mnuPromotionreduce.Text = "บันทึกรหัสโปรโมชั่นส่วนลด"
        '
        'mnuPromotionfree
        '
        Me.mnuPromotionfree.GlobalItem = False
        Me.mnuPromotionfree.Name = "mnuPromotionfree"
        Me.mnuPromotionfree.Text = "บันทึกรหัสโปรโมชั่นแถม"
        Me.mnuPromotionfree.Visible = False
        '
        'mnuSetaccount
        '
        Me.mnuSetaccount.GlobalItem = False
        Me.mnuSetaccount.Name = "mnuSetaccount"
        Me.mnuSetaccount.Text = "บันทึกการตั้งรหัสเพื่อเชื่อมผังบัญชี"
        '
        'ToolsBtnStcode
        '
        Me.ToolsBtnStcode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnStcode.AutoExpandOnClick = True
        Me.ToolsBtnStcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToolsBtnStcode.Image = CType(resources.GetObject("ToolsBtnStcode.Image"), System.Drawing.Image)
        Me.ToolsBtnStcode.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnStcode.Name = "ToolsBtnStcode"
        Me.ToolsBtnStcode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnStcode.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuLocationcode, Me.mnuStgroupcode, Me.mnuBrandcode, Me.mnuColorcode, Me.mnuClasscode, Me.mnuStcode, Me.mnuProjectcode, Me.mnuOpencode, Me.mnuAdjustprice, Me.mnuUpdatestock, Me.mnuAdjuststdcost})
        Me.ToolsBtnStcode.TabIndex = 3
        Me.ToolsBtnStcode.Text = "รหัสพื้นฐานสินค้า"
        '
        'mnuLocationcode
        '
        Me.mnuLocationcode.GlobalItem = False
        Me.mnuLocationcode.Name = "mnuLocationcode"
        Me.mnuLocationcode.Text = "บันทึกรหัสคลังสินค้า"
        '
        'mnuStgroupcode
        '
        Me.mnuStgroupcode.GlobalItem = False
        Me.mnuStgroupcode.Name = "mnuStgroupcode"
        Me.mnuStgroupcode.Text = "บันทึกรหัสกลุ่มสินค้า"
        '
        'mnuBrandcode
        '
        Me.mnuBrandcode.GlobalItem = False
        Me.mnuBrandcode.Name = "mnuBrandcode"
        Me.mnuBrandcode.Text = "บันทึกรหัสยี่ห้อสินค้า"
        '
        'mnuColorcode
        '
        Me.mnuColorcode.GlobalItem = False
        Me.mnuColorcode.Name = "mnuColorcode"
        Me.mnuColorcode.Text = "บันทึกรหัสสีของสินค้า"
        '
        'mnuClasscode
        '
        Me.mnuClasscode.GlobalItem = False
        Me.mnuClasscode.Name = "mnuClasscode"
        Me.mnuClasscode.Text = "บันทึกรหัสรุ่นของสินค้า"
        '
        'mnuStcode
        '
        Me.mnuStcode.GlobalItem = False
        Me.mnuStcode.Name = "mnuStcode"
        Me.mnuStcode.Text = "บันทึกรหัสสินค้า"
        '
        'mnuProjectcode
        '
        Me.mnuProjectcode.GlobalItem = False
        Me.mnuProjectcode.Name = "mnuProjectcode"
        Me.mnuProjectcode.Text = "บันทึกรหัสโครงการ"
        '
        'mnuOpencode
        '
        Me.mnuOpencode.GlobalItem = False
        Me.mnuOpencode.Name = "mnuOpencode"
        Me.mnuOpencode.Text = "บันทึกรหัสเหตุผลการรับ / เบิกสินค้า"
        '
        'mnuAdjustprice
        '
        Me.mnuAdjustprice.GlobalItem = False
        Me.mnuAdjustprice.Name = "mnuAdjustprice"
        Me.mnuAdjustprice.Text = "บันทึกการปรับปรุงราคาขายสินค้า"
        '
        'mnuUpdatestock
        '
        Me.mnuUpdatestock.GlobalItem = False
        Me.mnuUpdatestock.Name = "mnuUpdatestock"
        Me.mnuUpdatestock.Text = "บันทึกการปรับปรุงจำนวนในสต๊อกสินค้า"
        '
        'mnuAdjuststdcost
        '
        Me.mnuAdjuststdcost.GlobalItem = False
        Me.mnuAdjuststdcost.Name = "mnuAdjuststdcost"
        Me.mnuAdjuststdcost.Text = "บันทึกการปรับปรุงราคาต้นทุนมาตราฐานสินค้า"
        '
        'ToolsBtnApcode
        '
        Me.ToolsBtnApcode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnApcode.AutoExpandOnClick = True
        Me.ToolsBtnApcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToolsBtnApcode.Image = CType(resources.GetObject("ToolsBtnApcode.Image"), System.Drawing.Image)
        Me.ToolsBtnApcode.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnApcode.Name = "ToolsBtnApcode"
        Me.ToolsBtnApcode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnApcode.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuApgroupcode, Me.mnuApcode})
        Me.ToolsBtnApcode.TabIndex = 2
        Me.ToolsBtnApcode.Text = "รหัสพื้นฐานผู้จำหน่าย"
        '
        'mnuApgroupcode
        '
        Me.mnuApgroupcode.GlobalItem = False
        Me.mnuApgroupcode.Name = "mnuApgroupcode"
        Me.mnuApgroupcode.Text = "บันทึกรหัสกลุ่มผู้จำหน่าย"
        '
        'mnuApcode
        '
        Me.mnuApcode.GlobalItem = False
        Me.mnuApcode.Name = "mnuApcode"
        Me.mnuApcode.Text = "บันทึกรหัสผู้จำหน่าย"
        '
        'ToolsBtnArcode
        '
        Me.ToolsBtnArcode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnArcode.AutoExpandOnClick = True
        Me.ToolsBtnArcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToolsBtnArcode.Image = CType(resources.GetObject("ToolsBtnArcode.Image"), System.Drawing.Image)
        Me.ToolsBtnArcode.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnArcode.Name = "ToolsBtnArcode"
        Me.ToolsBtnArcode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnArcode.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuArgroupcode, Me.mnuArcode})
        Me.ToolsBtnArcode.TabIndex = 1
        Me.ToolsBtnArcode.Text = "รหัสพื้นฐานลูกค้า"
        '
        'mnuArgroupcode
        '
        Me.mnuArgroupcode.GlobalItem = False
        Me.mnuArgroupcode.Name = "mnuArgroupcode"
        Me.mnuArgroupcode.Text = "บันทึกรหัสกลุ่มลูกค้า"
        '
        'mnuArcode
        '
        Me.mnuArcode.GlobalItem = False
        Me.mnuArcode.Name = "mnuArcode"
        Me.mnuArcode.Text = "บันทึกรหัสลูกค้า"
        '
        'RibbonPanel2
        '
        Me.RibbonPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel2.Controls.Add(Me.ToolsBtnRepcash)
        Me.RibbonPanel2.Controls.Add(Me.ToolsBtnRepsale)
        Me.RibbonPanel2.Controls.Add(Me.ToolsBtnArdeposit)
        Me.RibbonPanel2.Controls.Add(Me.ToolsBtnSale)
        Me.RibbonPanel2.Controls.Add(Me.ToolsBtnPresale)
        Me.RibbonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel2.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel2.Name = "RibbonPanel2"
        Me.RibbonPanel2.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel2.Size = New System.Drawing.Size(1195, 41)
        Me.RibbonPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel2.TabIndex = 6
        Me.RibbonPanel2.Visible = False
        '
        'ToolsBtnRepcash
        '
        Me.ToolsBtnRepcash.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRepcash.AutoExpandOnClick = True
        Me.ToolsBtnRepcash.Image = CType(resources.GetObject("ToolsBtnRepcash.Image"), System.Drawing.Image)
        Me.ToolsBtnRepcash.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnRepcash.Name = "ToolsBtnRepcash"
        Me.ToolsBtnRepcash.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRepcash.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuRepSalecash, Me.mnuRepCashmoney})
        Me.ToolsBtnRepcash.TabIndex = 14
        Me.ToolsBtnRepcash.Text = "รายงานข้อมูลการเงิน"
        '
        'mnuRepSalecash
        '
        Me.mnuRepSalecash.GlobalItem = False
        Me.mnuRepSalecash.Name = "mnuRepSalecash"
        Me.mnuRepSalecash.Text = "รายงานการรับเงินจากการขายสินค้า"
        '
        'mnuRepCashmoney
        '
        Me.mnuRepCashmoney.GlobalItem = False
        Me.mnuRepCashmoney.Name = "mnuRepCashmoney"
        Me.mnuRepCashmoney.Text = "รายงานสรุปข้อมูลการรับ/จ่ายเงิน"
        '
        'ToolsBtnRepsale
        '
        Me.ToolsBtnRepsale.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRepsale.AutoExpandOnClick = True
        Me.ToolsBtnRepsale.Image = CType(resources.GetObject("ToolsBtnRepsale.Image"), System.Drawing.Image)
        Me.ToolsBtnRepsale.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnRepsale.Name = "ToolsBtnRepsale"
        Me.ToolsBtnRepsale.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRepsale.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuRepSale, Me.mnuRepSaledetail, Me.mnuRepSaleanalysis, Me.mnuRepPresale, Me.mnuRepArdeposit})
        Me.ToolsBtnRepsale.TabIndex = 13
        Me.ToolsBtnRepsale.Text = "รายงานข้อมูลการขาย"
        '
        'mnuRepSale
        '
        Me.mnuRepSale.GlobalItem = False
        Me.mnuRepSale.Name = "mnuRepSale"
        Me.mnuRepSale.Text = "รายงานสรุปข้อมูลการขายสินค้า"
        '
        'mnuRepSaledetail
        '
        Me.mnuRepSaledetail.GlobalItem = False
        Me.mnuRepSaledetail.Name = "mnuRepSaledetail"
        Me.mnuRepSaledetail.Text = "รายงานรายละเอียดการขายสินค้า"
        '
        'mnuRepSaleanalysis
        '
        Me.mnuRepSaleanalysis.GlobalItem = False
        Me.mnuRepSaleanalysis.Name = "mnuRepSaleanalysis"
        Me.mnuRepSaleanalysis.Text = "รายงานเชิงวิเคราะห์การขายสินค้า"
        '
        'mnuRepPresale
        '
        Me.mnuRepPresale.GlobalItem = False
        Me.mnuRepPresale.Name = "mnuRepPresale"
        Me.mnuRepPresale.Text = "รายงานข้อมูลใบเสนอราคาสินค้า"
        '
        'mnuRepArdeposit
        '
        Me.mnuRepArdeposit.GlobalItem = False
        Me.mnuRepArdeposit.Name = "mnuRepArdeposit"
        Me.mnuRepArdeposit.Text = "รายงานข้อมูลการรับเงินมัดจำ"
        '
        'ToolsBtnArdeposit
        '
        Me.ToolsBtnArdeposit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnArdeposit.AutoExpandOnClick = True
        Me.ToolsBtnArdeposit.Image = CType(resources.GetObject("ToolsBtnArdeposit.Image"), System.Drawing.Image)
        Me.ToolsBtnArdeposit.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnArdeposit.Name = "ToolsBtnArdeposit"
        Me.ToolsBtnArdeposit.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnArdeposit.TabIndex = 10
        Me.ToolsBtnArdeposit.Text = "บันทึกการรับเงินมัดจำ"
        '
        'ToolsBtnSale
        '
        Me.ToolsBtnSale.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnSale.AutoExpandOnClick = True
        Me.ToolsBtnSale.Image = CType(resources.GetObject("ToolsBtnSale.Image"), System.Drawing.Image)
        Me.ToolsBtnSale.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnSale.Name = "ToolsBtnSale"
        Me.ToolsBtnSale.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnSale.TabIndex = 9
        Me.ToolsBtnSale.Text = "บันทึกการขาย"
        '
        'ToolsBtnPresale
        '
        Me.ToolsBtnPresale.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnPresale.AutoExpandOnClick = True
        Me.ToolsBtnPresale.Image = CType(resources.GetObject("ToolsBtnPresale.Image"), System.Drawing.Image)
        Me.ToolsBtnPresale.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnPresale.Name = "ToolsBtnPresale"
        Me.ToolsBtnPresale.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnPresale.TabIndex = 8
        Me.ToolsBtnPresale.Text = "บันทึกใบเสนอราคา"
        '
        'RibbonPanel3
        '
        Me.RibbonPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel3.Controls.Add(Me.ToolsBtnHoldtax)
        Me.RibbonPanel3.Controls.Add(Me.ToolsBtnReprecvive)
        Me.RibbonPanel3.Controls.Add(Me.ToolsBtnApdeposit)
        Me.RibbonPanel3.Controls.Add(Me.ToolsBtnRecv)
        Me.RibbonPanel3.Controls.Add(Me.ToolsBtnPO)
        Me.RibbonPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel3.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel3.Name = "RibbonPanel3"
        Me.RibbonPanel3.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel3.Size = New System.Drawing.Size(1195, 41)
        Me.RibbonPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel3.TabIndex = 7
        Me.RibbonPanel3.Visible = False
        '
        'ToolsBtnHoldtax
        '
        Me.ToolsBtnHoldtax.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnHoldtax.AutoExpandOnClick = True
        Me.ToolsBtnHoldtax.Image = CType(resources.GetObject("ToolsBtnHoldtax.Image"), System.Drawing.Image)
        Me.ToolsBtnHoldtax.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnHoldtax.Name = "ToolsBtnHoldtax"
        Me.ToolsBtnHoldtax.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnHoldtax.TabIndex = 16
        Me.ToolsBtnHoldtax.Text = "พิมพ์หนังสือหัก ณ.ที่จ่าย"
        '
        'ToolsBtnReprecvive
        '
        Me.ToolsBtnReprecvive.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnReprecvive.AutoExpandOnClick = True
        Me.ToolsBtnReprecvive.Image = CType(resources.GetObject("ToolsBtnReprecvive.Image"), System.Drawing.Image)
        Me.ToolsBtnReprecvive.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnReprecvive.Name = "ToolsBtnReprecvive"
        Me.ToolsBtnReprecvive.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnReprecvive.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuRepRecv, Me.mnuRepRecvdetail, Me.mnuRepRecvanalysis, Me.mnuRepPO, Me.mnuRepApdeposit})
        Me.ToolsBtnReprecvive.TabIndex = 11
        Me.ToolsBtnReprecvive.Text = "รายงานข้อมูลการรับสินค้า"
        '
        'mnuRepRecv
        '
        Me.mnuRepRecv.GlobalItem = False
        Me.mnuRepRecv.Name = "mnuRepRecv"
        Me.mnuRepRecv.Text = "รายงานสรุปข้อมูลการรับสินค้า"
        '
        'mnuRepRecvdetail
        '
        Me.mnuRepRecvdetail.GlobalItem = False
        Me.mnuRepRecvdetail.Name = "mnuRepRecvdetail"
        Me.mnuRepRecvdetail.Text = "รายงานรายละเอียดการรับสินค้า"
        '
        'mnuRepRecvanalysis
        '
        Me.mnuRepRecvanalysis.GlobalItem = False
        Me.mnuRepRecvanalysis.Name = "mnuRepRecvanalysis"
        Me.mnuRepRecvanalysis.Text = "รายงานเชิงวิเคราะห์ข้อมูลการรับสินค้า"
        '
        'mnuRepPO
        '
        Me.mnuRepPO.GlobalItem = False
        Me.mnuRepPO.Name = "mnuRepPO"
        Me.mnuRepPO.Text = "รายงานข้อมูลใบสั่งซื้อ"
        '
        'mnuRepApdeposit
        '
        Me.mnuRepApdeposit.GlobalItem = False
        Me.mnuRepApdeposit.Name = "mnuRepApdeposit"
        Me.mnuRepApdeposit.Text = "รายงานข้อมูลการจ่ายเงินมัดจำ"
        '
        'ToolsBtnApdeposit
        '
        Me.ToolsBtnApdeposit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnApdeposit.AutoExpandOnClick = True
        Me.ToolsBtnApdeposit.Image = CType(resources.GetObject("ToolsBtnApdeposit.Image"), System.Drawing.Image)
        Me.ToolsBtnApdeposit.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnApdeposit.Name = "ToolsBtnApdeposit"
        Me.ToolsBtnApdeposit.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnApdeposit.TabIndex = 8
        Me.ToolsBtnApdeposit.Text = "บันทึกการจ่ายเงินมัดจำ"
        '
        'ToolsBtnRecv
        '
        Me.ToolsBtnRecv.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRecv.AutoExpandOnClick = True
        Me.ToolsBtnRecv.Image = CType(resources.GetObject("ToolsBtnRecv.Image"), System.Drawing.Image)
        Me.ToolsBtnRecv.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnRecv.Name = "ToolsBtnRecv"
        Me.ToolsBtnRecv.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRecv.TabIndex = 6
        Me.ToolsBtnRecv.Text = "บันทึกการรับสินค้า"
        '
        'ToolsBtnPO
        '
        Me.ToolsBtnPO.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnPO.AutoExpandOnClick = True
        Me.ToolsBtnPO.Image = CType(resources.GetObject("ToolsBtnPO.Image"), System.Drawing.Image)
        Me.ToolsBtnPO.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnPO.Name = "ToolsBtnPO"
        Me.ToolsBtnPO.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnPO.TabIndex = 5
        Me.ToolsBtnPO.Text = "บันทึกการสั่งซื้อสินค้า"
        '
        'RibbonPanel4
        '
        Me.RibbonPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnStockprocess)
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnSet)
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnRepstock)
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnTransfer)
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnOpen)
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnRecvother)
        Me.RibbonPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel4.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel4.Name = "RibbonPanel4"
        Me.RibbonPanel4.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel4.Size = New System.Drawing.Size(1195, 41)
        Me.RibbonPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel4.TabIndex = 8
        Me.RibbonPanel4.Visible = False
        '
        'ToolsBtnStockprocess
        '
        Me.ToolsBtnStockprocess.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnStockprocess.AutoExpandOnClick = True
        Me.ToolsBtnStockprocess.Image = CType(resources.GetObject("ToolsBtnStockprocess.Image"), System.Drawing.Image)
        Me.ToolsBtnStockprocess.Location = New System.Drawing.Point(854, 1)
        Me.ToolsBtnStockprocess.Name = "ToolsBtnStockprocess"
        Me.ToolsBtnStockprocess.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnStockprocess.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuStockprocess, Me.mnuCheckstocktotal})
        Me.ToolsBtnStockprocess.TabIndex = 12
        Me.ToolsBtnStockprocess.Text = "ประมวลผลสินค้าคงคลัง"
        '
        'mnuStockprocess
        '
        Me.mnuStockprocess.GlobalItem = False
        Me.mnuStockprocess.Name = "mnuStockprocess"
        Me.mnuStockprocess.Text = "ประมวลผลยอดยกมา"
        '
        'mnuCheckstocktotal
        '
        Me.mnuCheckstocktotal.GlobalItem = False
        Me.mnuCheckstocktotal.Name = "mnuCheckstocktotal"
        Me.mnuCheckstocktotal.Text = "ประมวลผลตรวจสอบสินค้าคงเหลือ"
        '
        'ToolsBtnSet
        '
        Me.ToolsBtnSet.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnSet.AutoExpandOnClick = True
        Me.ToolsBtnSet.Image = CType(resources.GetObject("ToolsBtnSet.Image"), System.Drawing.Image)
        Me.ToolsBtnSet.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnSet.Name = "ToolsBtnSet"
        Me.ToolsBtnSet.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnSet.TabIndex = 11
        Me.ToolsBtnSet.Text = "บันทึกการจัดชุดสินค้า"
        '
        'ToolsBtnRepstock
        '
        Me.ToolsBtnRepstock.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRepstock.AutoExpandOnClick = True
        Me.ToolsBtnRepstock.Image = CType(resources.GetObject("ToolsBtnRepstock.Image"), System.Drawing.Image)
        Me.ToolsBtnRepstock.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnRepstock.Name = "ToolsBtnRepstock"
        Me.ToolsBtnRepstock.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRepstock.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuRepStcode, Me.mnuRepStcodeanalysis, Me.mnuRepOpen, Me.mnuRepRecvother, Me.mnuRepTransfers, Me.mnuRepStset})
        Me.ToolsBtnRepstock.TabIndex = 10
        Me.ToolsBtnRepstock.Text = "รายงานข้อมูลสินค้า"
        '
        'mnuRepStcode
        '
        Me.mnuRepStcode.GlobalItem = False
        Me.mnuRepStcode.Name = "mnuRepStcode"
        Me.mnuRepStcode.Text = "รายงานข้อมูลสินค้าคงเหลือ"
        '
        'mnuRepStcodeanalysis
        '
        Me.mnuRepStcodeanalysis.GlobalItem = False
        Me.mnuRepStcodeanalysis.Name = "mnuRepStcodeanalysis"
        Me.mnuRepStcodeanalysis.Text = "รายงานเชิงวิเคราะห์ สินค้าคงเหลือ"
        '
        'mnuRepOpen
        '
        Me.mnuRepOpen.GlobalItem = False
        Me.mnuRepOpen.Name = "mnuRepOpen"
        Me.mnuRepOpen.Text = "รายงานการเบิกสินค้า"
        '
        'mnuRepRecvother
        '
        Me.mnuRepRecvother.GlobalItem = False
        Me.mnuRepRecvother.Name = "mnuRepRecvother"
        Me.mnuRepRecvother.Text = "รายงานข้อมูลการรับสินค้าอื่นๆ"
        '
        'mnuRepTransfers
        '
        Me.mnuRepTransfers.GlobalItem = False
        Me.mnuRepTransfers.Name = "mnuRepTransfers"
        Me.mnuRepTransfers.Text = "รายงานข้อมูลการโอนคลังสินค้า"
        '
        'mnuRepStset
        '
        Me.mnuRepStset.GlobalItem = False
        Me.mnuRepStset.Name = "mnuRepStset"
        Me.mnuRepStset.Text = "รายงานการจัดชุดสินค้า"
        '
        'ToolsBtnTransfer
        '
        Me.ToolsBtnTransfer.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnTransfer.AutoExpandOnClick = True
        Me.ToolsBtnTransfer.Image = CType(resources.GetObject("ToolsBtnTransfer.Image"), System.Drawing.Image)
        Me.ToolsBtnTransfer.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnTransfer.Name = "ToolsBtnTransfer"
        Me.ToolsBtnTransfer.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnTransfer.TabIndex = 9
        Me.ToolsBtnTransfer.Text = "บันทึกการโอนคลัง"
        '
        'ToolsBtnOpen
        '
        Me.ToolsBtnOpen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnOpen.AutoExpandOnClick = True
        Me.ToolsBtnOpen.Image = CType(resources.GetObject("ToolsBtnOpen.Image"), System.Drawing.Image)
        Me.ToolsBtnOpen.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnOpen.Name = "ToolsBtnOpen"
        Me.ToolsBtnOpen.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnOpen.TabIndex = 8
        Me.ToolsBtnOpen.Text = "บันทึกการเบิกสินค้า"
        '
        'ToolsBtnRecvother
        '
        Me.ToolsBtnRecvother.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRecvother.AutoExpandOnClick = True
        Me.ToolsBtnRecvother.Image = CType(resources.GetObject("ToolsBtnRecvother.Image"), System.Drawing.Image)
        Me.ToolsBtnRecvother.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnRecvother.Name = "ToolsBtnRecvother"
        Me.ToolsBtnRecvother.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRecvother.TabIndex = 7
        Me.ToolsBtnRecvother.Text = "บันทึกการรับสินค้าอิ่นๆ"
        '
        'RibbonPanel6
        '
        Me.RibbonPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel6.Controls.Add(Me.ToolsBtnCalcinvoice)
        Me.RibbonPanel6.Controls.Add(Me.ToolsBtnArinvoice)
        Me.RibbonPanel6.Controls.Add(Me.ToolsBtnRepArcard)
        Me.RibbonPanel6.Controls.Add(Me.ToolsBtnAradd)
        Me.RibbonPanel6.Controls.Add(Me.ToolsBtnArreduce)
        Me.RibbonPanel6.Controls.Add(Me.ToolsBtnArpay)
        Me.RibbonPanel6.Controls.Add(Me.ToolsBtnArcard)
        Me.RibbonPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel6.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel6.Name = "RibbonPanel6"
        Me.RibbonPanel6.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel6.Size = New System.Drawing.Size(1195, 41)
        Me.RibbonPanel6.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel6.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel6.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel6.TabIndex = 9
        Me.RibbonPanel6.Visible = False
        '
        'ToolsBtnCalcinvoice
        '
        Me.ToolsBtnCalcinvoice.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnCalcinvoice.AutoExpandOnClick = True
        Me.ToolsBtnCalcinvoice.Image = CType(resources.GetObject("ToolsBtnCalcinvoice.Image"), System.Drawing.Image)
        Me.ToolsBtnCalcinvoice.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnCalcinvoice.Name = "ToolsBtnCalcinvoice"
        Me.ToolsBtnCalcinvoice.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnCalcinvoice.TabIndex = 14
        Me.ToolsBtnCalcinvoice.Text = "ประมวลผลใบแจ้งหนี้"
        '
        'ToolsBtnArinvoice
        '
        Me.ToolsBtnArinvoice.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnArinvoice.AutoExpandOnClick = True
        Me.ToolsBtnArinvoice.Image = CType(resources.GetObject("ToolsBtnArinvoice.Image"), System.Drawing.Image)
        Me.ToolsBtnArinvoice.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnArinvoice.Name = "ToolsBtnArinvoice"
        Me.ToolsBtnArinvoice.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnArinvoice.TabIndex = 13
        Me.ToolsBtnArinvoice.Text = "บันทึกใบแจ้งหนี้"
        '
        'ToolsBtnRepArcard
        '
        Me.ToolsBtnRepArcard.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRepArcard.AutoExpandOnClick = True
        Me.ToolsBtnRepArcard.Image = CType(resources.GetObject("ToolsBtnRepArcard.Image"), System.Drawing.Image)
        Me.ToolsBtnRepArcard.Location = New System.Drawing.Point(1023, 1)
        Me.ToolsBtnRepArcard.Name = "ToolsBtnRepArcard"
        Me.ToolsBtnRepArcard.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRepArcard.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuRepArcard, Me.mnuRepArinvoice, Me.mnuRepAradd, Me.mnuRepArreduce})
        Me.ToolsBtnRepArcard.TabIndex = 12
        Me.ToolsBtnRepArcard.Text = "รายงานข้อมูลลูกหนี้"
        '
        'mnuRepArcard
        '
        Me.mnuRepArcard.GlobalItem = False
        Me.mnuRepArcard.Name = "mnuRepArcard"
        Me.mnuRepArcard.Text = "รายงานข้อมูลการ์ดลูกหนี้"
        '
        'mnuRepArinvoice
        '
        Me.mnuRepArinvoice.GlobalItem = False
        Me.mnuRepArinvoice.Name = "mnuRepArinvoice"
        Me.mnuRepArinvoice.Text = "รายงานข้อมูลใบแจ้งหนี้"
        '
        'mnuRepAradd
        '
        Me.mnuRepAradd.GlobalItem = False
        Me.mnuRepAradd.Name = "mnuRepAradd"
        Me.mnuRepAradd.Text = "รายงานข้อมูลการเพิ่มหนี้ให้ลูกหนี้"
        '
        'mnuRepArreduce
        '
        Me.mnuRepArreduce.GlobalItem = False
        Me.mnuRepArreduce.Name = "mnuRepArreduce"
        Me.mnuRepArreduce.Text = "รายงานข้อมูลการลดหนี้ให้ลูกหนี้"
        '
        'ToolsBtnAradd
        '
        Me.ToolsBtnAradd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnAradd.AutoExpandOnClick = True
        Me.ToolsBtnAradd.Image = CType(resources.GetObject("ToolsBtnAradd.Image"), System.Drawing.Image)
        Me.ToolsBtnAradd.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnAradd.Name = "ToolsBtnAradd"
        Me.ToolsBtnAradd.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnAradd.TabIndex = 10
        Me.ToolsBtnAradd.Text = "บันทึกเพิ่มหนี้ให้ลูกหนี้"
        '
        'ToolsBtnArreduce
        '
        Me.ToolsBtnArreduce.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnArreduce.AutoExpandOnClick = True
        Me.ToolsBtnArreduce.Image = CType(resources.GetObject("ToolsBtnArreduce.Image"), System.Drawing.Image)
        Me.ToolsBtnArreduce.Location = New System.Drawing.Point(854, 1)
        Me.ToolsBtnArreduce.Name = "ToolsBtnArreduce"
        Me.ToolsBtnArreduce.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnArreduce.TabIndex = 9
        Me.ToolsBtnArreduce.Text = "บันทึกลดหนี้ให้ลูกหนี้"
        '
        'ToolsBtnArpay
        '
        Me.ToolsBtnArpay.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnArpay.AutoExpandOnClick = True
        Me.ToolsBtnArpay.Image = CType(resources.GetObject("ToolsBtnArpay.Image"), System.Drawing.Image)
        Me.ToolsBtnArpay.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnArpay.Name = "ToolsBtnArpay"
        Me.ToolsBtnArpay.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnArpay.TabIndex = 8
        Me.ToolsBtnArpay.Text = "รับชำระหนี้จากลูกหนี้"
        '
        'ToolsBtnArcard
        '
        Me.ToolsBtnArcard.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnArcard.AutoExpandOnClick = True
        Me.ToolsBtnArcard.Image = CType(resources.GetObject("ToolsBtnArcard.Image"), System.Drawing.Image)
        Me.ToolsBtnArcard.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnArcard.Name = "ToolsBtnArcard"
        Me.ToolsBtnArcard.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnArcard.TabIndex = 7
        Me.ToolsBtnArcard.Text = "บันทึกการ์ดลูกหนี้"
        '
        'RibbonPanel7
        '
        Me.RibbonPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel7.Controls.Add(Me.ToolsBtnRepApcard)
        Me.RibbonPanel7.Controls.Add(Me.ToolsBtnApadd)
        Me.RibbonPanel7.Controls.Add(Me.ToolsBtnApreduce)
        Me.RibbonPanel7.Controls.Add(Me.ToolsBtnAppay)
        Me.RibbonPanel7.Controls.Add(Me.ToolsBtnApcard)
        Me.RibbonPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel7.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel7.Name = "RibbonPanel7"
        Me.RibbonPanel7.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel7.Size = New System.Drawing.Size(1195, 41)
        Me.RibbonPanel7.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel7.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel7.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel7.TabIndex = 10
        Me.RibbonPanel7.Visible = False
        '
        'ToolsBtnRepApcard
        '
        Me.ToolsBtnRepApcard.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRepApcard.AutoExpandOnClick = True
        Me.ToolsBtnRepApcard.Image = CType(resources.GetObject("ToolsBtnRepApcard.Image"), System.Drawing.Image)
        Me.ToolsBtnRepApcard.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnRepApcard.Name = "ToolsBtnRepApcard"
        Me.ToolsBtnRepApcard.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRepApcard.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuRepApcard, Me.mnuRepApadd, Me.mnuRepApreduce})
        Me.ToolsBtnRepApcard.TabIndex = 13
        Me.ToolsBtnRepApcard.Text = "รายงานข้อมูลเจ้าหนี้"
        '
        'mnuRepApcard
        '
        Me.mnuRepApcard.GlobalItem = False
        Me.mnuRepApcard.Name = "mnuRepApcard"
        Me.mnuRepApcard.Text = "รายงานข้อมูลการ์ดเจ้าหนี้"
        '
        'mnuRepApadd
        '
        Me.mnuRepApadd.GlobalItem = False
        Me.mnuRepApadd.Name = "mnuRepApadd"
        Me.mnuRepApadd.Text = "รายงานข้อมูลการเพิ่มหนี้จากเจ้าหนี้"
        '
        'mnuRepApreduce
        '
        Me.mnuRepApreduce.GlobalItem = False
        Me.mnuRepApreduce.Name = "mnuRepApreduce"
        Me.mnuRepApreduce.Text = "รายงานข้อมูลการลดหนี้จากเจ้าหนี้"
        '
        'ToolsBtnApadd
        '
        Me.ToolsBtnApadd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnApadd.AutoExpandOnClick = True
        Me.ToolsBtnApadd.Image = CType(resources.GetObject("ToolsBtnApadd.Image"), System.Drawing.Image)
        Me.ToolsBtnApadd.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnApadd.Name = "ToolsBtnApadd"
        Me.ToolsBtnApadd.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnApadd.TabIndex = 9
        Me.ToolsBtnApadd.Text = "บันทึกเพิ่มหนี้จากเจ้าหนี้"
        '
        'ToolsBtnApreduce
        '
        Me.ToolsBtnApreduce.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnApreduce.AutoExpandOnClick = True
        Me.ToolsBtnApreduce.Image = CType(resources.GetObject("ToolsBtnApreduce.Image"), System.Drawing.Image)
        Me.ToolsBtnApreduce.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnApreduce.Name = "ToolsBtnApreduce"
        Me.ToolsBtnApreduce.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnApreduce.TabIndex = 8
        Me.ToolsBtnApreduce.Text = "บันทึกลดหนี้จากเจ้าหนี้"
        '
        'ToolsBtnAppay
        '
        Me.ToolsBtnAppay.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnAppay.AutoExpandOnClick = True
        Me.ToolsBtnAppay.Image = CType(resources.GetObject("ToolsBtnAppay.Image"), System.Drawing.Image)
        Me.ToolsBtnAppay.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnAppay.Name = "ToolsBtnAppay"
        Me.ToolsBtnAppay.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnAppay.TabIndex = 7
        Me.ToolsBtnAppay.Text = "บันทึกชำระหนี้ให้เจ้าหนี้"
        '
        'ToolsBtnApcard
        '
        Me.ToolsBtnApcard.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnApcard.AutoExpandOnClick = True
        Me.ToolsBtnApcard.Image = CType(resources.GetObject("ToolsBtnApcard.Image"), System.Drawing.Image)
        Me.ToolsBtnApcard.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnApcard.Name = "ToolsBtnApcard"
        Me.ToolsBtnApcard.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnApcard.TabIndex = 6
        Me.ToolsBtnApcard.Text = "บันทึกการ์ดเจ้าหนี้"
        '
        'RibbonPanel5
        '
        Me.RibbonPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnProgramlog)
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnDocno)
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnCompany)
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnPermit)
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnUsercode)
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnDBConfig)
        Me.RibbonPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel5.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel5.Name = "RibbonPanel5"
        Me.RibbonPanel5.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel5.Size = New System.Drawing.Size(1195, 41)
        Me.RibbonPanel5.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel5.TabIndex = 5
        Me.RibbonPanel5.Visible = False
        '
        'ToolsBtnProgramlog
        '
        Me.ToolsBtnProgramlog.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnProgramlog.AutoExpandOnClick = True
        Me.ToolsBtnProgramlog.Image = CType(resources.GetObject("ToolsBtnProgramlog.Image"), System.Drawing.Image)
        Me.ToolsBtnProgramlog.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnProgramlog.Name = "ToolsBtnProgramlog"
        Me.ToolsBtnProgramlog.Size = New System.Drawing.Size(162, 37)
        Me.ToolsBtnProgramlog.TabIndex = 8
        Me.ToolsBtnProgramlog.Text = "Program Log"
        '
        'ToolsBtnDocno
        '
        Me.ToolsBtnDocno.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnDocno.AutoExpandOnClick = True
        Me.ToolsBtnDocno.Image = CType(resources.GetObject("ToolsBtnDocno.Image"), System.Drawing.Image)
        Me.ToolsBtnDocno.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnDocno.Name = "ToolsBtnDocno"
        Me.ToolsBtnDocno.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnDocno.TabIndex = 7
        Me.ToolsBtnDocno.Text = "ตั้งเลขที่เอกสาร"
        '
        'ToolsBtnCompany
        '
        Me.ToolsBtnCompany.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnCompany.AutoExpandOnClick = True
        Me.ToolsBtnCompany.Image = CType(resources.GetObject("ToolsBtnCompany.Image"), System.Drawing.Image)
        Me.ToolsBtnCompany.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnCompany.Name = "ToolsBtnCompany"
        Me.ToolsBtnCompany.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnCompany.TabIndex = 6
        Me.ToolsBtnCompany.Text = "ค่าเริ่มต้นระบบ"
        '
        'ToolsBtnPermit
        '
        Me.ToolsBtnPermit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnPermit.AutoExpandOnClick = True
        Me.ToolsBtnPermit.Image = CType(resources.GetObject("ToolsBtnPermit.Image"), System.Drawing.Image)
        Me.ToolsBtnPermit.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnPermit.Name = "ToolsBtnPermit"
        Me.ToolsBtnPermit.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnPermit.TabIndex = 5
        Me.ToolsBtnPermit.Text = "กำหนดสิทธิ์"
        '
        'ToolsBtnUsercode
        '
        Me.ToolsBtnUsercode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnUsercode.AutoExpandOnClick = True
        Me.ToolsBtnUsercode.Image = CType(resources.GetObject("ToolsBtnUsercode.Image"), System.Drawing.Image)
        Me.ToolsBtnUsercode.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnUsercode.Name = "ToolsBtnUsercode"
        Me.ToolsBtnUsercode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnUsercode.TabIndex = 4
        Me.ToolsBtnUsercode.Text = "รหัสผู้ใช้งานโปรแกรม"
        '
        'ToolsBtnDBConfig
        '
        Me.ToolsBtnDBConfig.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnDBConfig.AutoExpandOnClick = True
        Me.ToolsBtnDBConfig.Image = CType(resources.GetObject("ToolsBtnDBConfig.Image"), System.Drawing.Image)
        Me.ToolsBtnDBConfig.Location = New System.Drawing.Point(854, 1)
        Me.ToolsBtnDBConfig.Name = "ToolsBtnDBConfig"
        Me.ToolsBtnDBConfig.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnDBConfig.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuImportData, Me.mnuExportdata, Me.mnuBackupdata, Me.mnuBranchcode, Me.mnuAccDBConnect})
        Me.ToolsBtnDBConfig.TabIndex = 3
        Me.ToolsBtnDBConfig.Text = "Database Tools"
        '
        'mnuImportData
        '
        Me.mnuImportData.GlobalItem = False
        Me.mnuImportData.Name = "mnuImportData"
        Me.mnuImportData.Text = "Import Database"
        '
        'mnuExportdata
        '
        Me.mnuExportdata.GlobalItem = False
        Me.mnuExportdata.Name = "mnuExportdata"
        Me.mnuExportdata.Text = "Export Database"
        '
        'mnuBackupdata
        '
        Me.mnuBackupdata.GlobalItem = False
        Me.mnuBackupdata.Name = "mnuBackupdata"
        Me.mnuBackupdata.Text = "Backup Database"
        '
        'mnuBranchcode
        '
        Me.mnuBranchcode.GlobalItem = False
        Me.mnuBranchcode.Name = "mnuBranchcode"
        Me.mnuBranchcode.Text = "บันทึกการตั้งค่าสาขา"
        '
        'mnuAccDBConnect
        '
        Me.mnuAccDBConnect.GlobalItem = False
        Me.mnuAccDBConnect.Name = "mnuAccDBConnect"
        Me.mnuAccDBConnect.Text = "Accounting Database Connect"
        '
        'RibbonTabItem1
        '
        Me.RibbonTabItem1.Checked = True
        Me.RibbonTabItem1.Name = "RibbonTabItem1"
        Me.RibbonTabItem1.Panel = Me.RibbonPanel1
        Me.RibbonTabItem1.Text = "ระบบการตั้งรหัส"
        '
        'RibbonTabItem2
        '
        Me.RibbonTabItem2.Name = "RibbonTabItem2"
        Me.RibbonTabItem2.Panel = Me.RibbonPanel2
        Me.RibbonTabItem2.Text = "ระบบการขาย"
        '
        'RibbonTabItem3
        '
        Me.RibbonTabItem3.Name = "RibbonTabItem3"
        Me.RibbonTabItem3.Panel = Me.RibbonPanel3
        Me.RibbonTabItem3.Text = "ระบบการจัดซื้อ"
        '
        'RibbonTabItem4
        '
        Me.RibbonTabItem4.Name = "RibbonTabItem4"
        Me.RibbonTabItem4.Panel = Me.RibbonPanel4
        Me.RibbonTabItem4.Text = "ระบบสินค้าคงคลัง"
        '
        'RibbonTabItem5
        '
        Me.RibbonTabItem5.Name = "RibbonTabItem5"
        Me.RibbonTabItem5.Panel = Me.RibbonPanel6
        Me.RibbonTabItem5.Text = "ระบบลูกหนี้"
        '
        'RibbonTabItem6
        '
        Me.RibbonTabItem6.Name = "RibbonTabItem6"
        Me.RibbonTabItem6.Panel = Me.RibbonPanel7
        Me.RibbonTabItem6.Text = "ระบบเจ้าหนี้"
        '
        'RibbonTabItem7
        '
        Me.RibbonTabItem7.Name = "RibbonTabItem7"
        Me.RibbonTabItem7.Panel = Me.RibbonPanel5
        Me.RibbonTabItem7.Text = "อรรถประโยชน์"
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
        '
        '
        '
        Me.ItemContainer1.BackgroundStyle.Class = "RibbonFileMenuContainer"
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer2})
        '
        '
        '
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer2
        '
        '
        '
        '
        Me.ItemContainer2.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer"
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.ItemSpacing = 0
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3, Me.ButtonItemExit})
        '
        '
        '
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer3
        '
        '
        '
        '
        Me.ItemContainer3.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer"
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(120, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItemConn, Me.ButtonItemLogin, Me.ButtonItemCal, Me.ButtonItemHelp, Me.ButtonItemAbout, Me.ButtonItemColor, Me.ButtonItemUnregis, Me.ButtonItemWeb})
        '
        '
        '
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
        'ButtonItemUnregis
        '
        Me.ButtonItemUnregis.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemUnregis.Image = CType(resources.GetObject("ButtonItemUnregis.Image"), System.Drawing.Image)
        Me.ButtonItemUnregis.Name = "ButtonItemUnregis"
        Me.ButtonItemUnregis.Text = "Unregister Software"
        '
        'ButtonItemWeb
        '
        Me.ButtonItemWeb.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemWeb.Icon = CType(resources.GetObject("ButtonItemWeb.Icon"), System.Drawing.Icon)
        Me.ButtonItemWeb.Name = "ButtonItemWeb"
        Me.ButtonItemWeb.SubItemsExpandWidth = 24
        Me.ButtonItemWeb.Text = "Visit Website : http://www.vendor-site.example"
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
        Me.ControlBtnAbout.Icon = CType(resources.GetObject("ControlBtnAbout.Icon"), System.Drawing.Icon)
        Me.ControlBtnAbout.Name = "ControlBtnAbout"
        Me.ControlBtnAbout.Text = "About  "
        '
        'ControlBtnHelp
        '
        Me.ControlBtnHelp.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnHelp.Icon = CType(resources.GetObject("ControlBtnHelp.Icon"), System.Drawing.Icon)
        Me.ControlBtnHelp.Name = "ControlBtnHelp"
        Me.ControlBtnHelp.Text = "Help   "
        '
        'ControlBtnLang
        '
        Me.ControlBtnLang.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnLang.Image = CType(resources.GetObject("ControlBtnLang.Image"), System.Drawing.Image)
        Me.ControlBtnLang.Name = "ControlBtnLang"
        Me.ControlBtnLang.Text = "Language   "
        Me.ControlBtnLang.Visible = False
        '
        'ControlBtnCal
        '
        Me.ControlBtnCal.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnCal.Icon = CType(resources.GetObject("ControlBtnCal.Icon"), System.Drawing.Icon)
        Me.ControlBtnCal.Name = "ControlBtnCal"
        Me.ControlBtnCal.Text = "Calculator"
        '
        'ControlBtnHide
        '
        Me.ControlBtnHide.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnHide.Icon = CType(resources.GetObject("ControlBtnHide.Icon"), System.Drawing.Icon)
        Me.ControlBtnHide.Name = "ControlBtnHide"
        Me.ControlBtnHide.Text = "Hide "
        '
        'ControlBtnExit
        '
        Me.ControlBtnExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnExit.Icon = CType(resources.GetObject("ControlBtnExit.Icon"), System.Drawing.Icon)
        Me.ControlBtnExit.Name = "ControlBtnExit"
        Me.ControlBtnExit.Text = "Exit"
        '
        'MainStatus
        '
        Me.MainStatus.BackgroundImage = CType(resources.GetObject("MainStatus.BackgroundImage"), System.Drawing.Image)
        Me.MainStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LangStatus, Me.DataStatus, Me.UserStatus, Me.AccountLinkStatus})
        Me.MainStatus.Location = New System.Drawing.Point(0, 749)
        Me.MainStatus.Name = "MainStatus"
        Me.MainStatus.Size = New System.Drawing.Size(1195, 22)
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
        Me.AccountLinkStatus.ForeColor = System.Drawing.Color.Blue
        Me.AccountLinkStatus.Name = "AccountLinkStatus"
        Me.AccountLinkStatus.Size = New System.Drawing.Size(123, 17)
        Me.AccountLinkStatus.Text = "Accounting Connect :"
        '
        'ExplorerBar
        '
        Me.ExplorerBar.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.ExplorerBar.BackColor = System.Drawing.SystemColors.Control
        '
        '
        '
        Me.ExplorerBar.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.ExplorerBar.BackStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ExplorerBar.BackStyle.BackColorGradientAngle = 90
        Me.ExplorerBar.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ExplorerBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExplorerBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.ExplorerBar.GroupImages = Nothing
        Me.ExplorerBar.Groups.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MainGroup, Me.UtilityGroup})
        Me.ExplorerBar.Images = Nothing
        Me.ExplorerBar.Location = New System.Drawing.Point(0, 99)
        Me.ExplorerBar.Name = "ExplorerBar"
        Me.ExplorerBar.Size = New System.Drawing.Size(128, 650)
        Me.ExplorerBar.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.Silver
        Me.ExplorerBar.TabIndex = 10
        Me.ExplorerBar.ThemeAware = True
        '
        'MainGroup
        '
        '
        '
        '
        Me.MainGroup.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.MainGroup.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MainGroup.BackStyle.BorderBottomWidth = 1
        Me.MainGroup.BackStyle.BorderColor = System.Drawing.Color.White
        Me.MainGroup.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MainGroup.BackStyle.BorderLeftWidth = 1
        Me.MainGroup.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MainGroup.BackStyle.BorderRightWidth = 1
        Me.MainGroup.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MainGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.MainGroup.Expanded = True
        Me.MainGroup.Name = "MainGroup"
        Me.MainGroup.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.Silver
        Me.MainGroup.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.BtnQ1, Me.BtnQ2, Me.BtnQ3, Me.BtnQ4, Me.BtnQ6, Me.BtnQ7, Me.BtnQ8, Me.BtnQ9, Me.BtnQ5})
        Me.MainGroup.Text = "Quick Menu"
        '
        '
        '
        Me.MainGroup.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.MainGroup.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MainGroup.TitleHotStyle.CornerDiameter = 3
        Me.MainGroup.TitleHotStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MainGroup.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.MainGroup.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.MainGroup.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        '
        '
        '
        Me.MainGroup.TitleStyle.BackColor = System.Drawing.Color.White
        Me.MainGroup.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MainGroup.TitleStyle.CornerDiameter = 3
        Me.MainGroup.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MainGroup.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.MainGroup.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.MainGroup.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        '
        'BtnQ1
        '
        Me.BtnQ1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQ1.HotFontUnderline = True
        Me.BtnQ1.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQ1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ1.Image = CType(resources.GetObject("BtnQ1.Image"), System.Drawing.Image)
        Me.BtnQ1.ImageIndex = 4
        Me.BtnQ1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ1.Name = "BtnQ1"
        Me.BtnQ1.Text = "รหัสสินค้า"
        '
        'BtnQ2
        '
        Me.BtnQ2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQ2.HotFontUnderline = True
        Me.BtnQ2.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQ2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ2.Image = CType(resources.GetObject("BtnQ2.Image"), System.Drawing.Image)
        Me.BtnQ2.ImageIndex = 5
        Me.BtnQ2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ2.Name = "BtnQ2"
        Me.BtnQ2.Text = "รหัสลูกค้า"
        '
        'BtnQ3
        '
        Me.BtnQ3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQ3.HotFontUnderline = True
        Me.BtnQ3.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQ3.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ3.Image = CType(resources.GetObject("BtnQ3.Image"), System.Drawing.Image)
        Me.BtnQ3.ImageIndex = 6
        Me.BtnQ3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ3.Name = "BtnQ3"
        Me.BtnQ3.Text = "บันทึกการขาย"
        '
        'BtnQ4
        '
        Me.BtnQ4.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQ4.HotFontUnderline = True
        Me.BtnQ4.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQ4.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ4.Image = CType(resources.GetObject("BtnQ4.Image"), System.Drawing.Image)
        Me.BtnQ4.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ4.Name = "BtnQ4"
        Me.BtnQ4.Text = "ขายหน้าร้าน"
        '
        'BtnQ6
        '
        Me.BtnQ6.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQ6.HotFontUnderline = True
        Me.BtnQ6.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQ6.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ6.Image = CType(resources.GetObject("BtnQ6.Image"), System.Drawing.Image)
        Me.BtnQ6.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ6.Name = "BtnQ6"
        Me.BtnQ6.Text = "บันทึกการรับสินค้า"
        Me.BtnQ6.Visible = False
        '
        'BtnQ7
        '
        Me.BtnQ7.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQ7.HotFontUnderline = True
        Me.BtnQ7.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQ7.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ7.Image = CType(resources.GetObject("BtnQ7.Image"), System.Drawing.Image)
        Me.BtnQ7.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ7.Name = "BtnQ7"
        Me.BtnQ7.Text = "บันทึกรับสินค้าอื่นๆ"
        Me.BtnQ7.Visible = False
        '
        'BtnQ8
        '
        Me.BtnQ8.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQ8.HotFontUnderline = True
        Me.BtnQ8.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQ8.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ8.Image = CType(resources.GetObject("BtnQ8.Image"), System.Drawing.Image)
        Me.BtnQ8.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ8.Name = "BtnQ8"
        Me.BtnQ8.Text = "บันทึกการเบิกสินค้า"
        Me.BtnQ8.Visible = False
        '
        'BtnQ9
        '
        Me.BtnQ9.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQ9.HotFontUnderline = True
        Me.BtnQ9.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQ9.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ9.Image = CType(resources.GetObject("BtnQ9.Image"), System.Drawing.Image)
        Me.BtnQ9.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ9.Name = "BtnQ9"
        Me.BtnQ9.Text = "บันทึกใบเสนอราคา"
        Me.BtnQ9.Visible = False
        '
        'BtnQ5
        '
        Me.BtnQ5.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQ5.HotFontUnderline = True
        Me.BtnQ5.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQ5.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ5.Image = CType(resources.GetObject("BtnQ5.Image"), System.Drawing.Image)
        Me.BtnQ5.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ5.Name = "BtnQ5"
        Me.BtnQ5.Text = "ข้อมูลเชิงวิเคราะห์"
        '
        'UtilityGroup
        '
        '
        '
        '
        Me.UtilityGroup.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.UtilityGroup.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.UtilityGroup.BackStyle.BorderBottomWidth = 1
        Me.UtilityGroup.BackStyle.BorderColor = System.Drawing.Color.White
        Me.UtilityGroup.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.UtilityGroup.BackStyle.BorderLeftWidth = 1
        Me.UtilityGroup.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.UtilityGroup.BackStyle.BorderRightWidth = 1
        Me.UtilityGroup.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.UtilityGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.UtilityGroup.Expanded = True
        Me.UtilityGroup.Name = "UtilityGroup"
        Me.UtilityGroup.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.Silver
        Me.UtilityGroup.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.BtnQConnect, Me.BtnQLogin, Me.BtnQWeb})
        Me.UtilityGroup.Text = "Utilitys"
        '
        '
        '
        Me.UtilityGroup.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.UtilityGroup.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.UtilityGroup.TitleHotStyle.CornerDiameter = 3
        Me.UtilityGroup.TitleHotStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.UtilityGroup.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.UtilityGroup.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.UtilityGroup.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        '
        '
        '
        Me.UtilityGroup.TitleStyle.BackColor = System.Drawing.Color.White
        Me.UtilityGroup.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.UtilityGroup.TitleStyle.CornerDiameter = 3
        Me.UtilityGroup.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.UtilityGroup.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.UtilityGroup.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.UtilityGroup.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        '
        'BtnQConnect
        '
        Me.BtnQConnect.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQConnect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQConnect.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQConnect.HotFontUnderline = True
        Me.BtnQConnect.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQConnect.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQConnect.Image = CType(resources.GetObject("BtnQConnect.Image"), System.Drawing.Image)
        Me.BtnQConnect.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQConnect.Name = "BtnQConnect"
        Me.BtnQConnect.Text = "Connect Database"
        '
        'BtnQLogin
        '
        Me.BtnQLogin.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQLogin.HotFontUnderline = True
        Me.BtnQLogin.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQLogin.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQLogin.Image = CType(resources.GetObject("BtnQLogin.Image"), System.Drawing.Image)
        Me.BtnQLogin.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQLogin.Name = "BtnQLogin"
        Me.BtnQLogin.Text = "User Log in"
        '
        'BtnQWeb
        '
        Me.BtnQWeb.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQWeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.BtnQWeb.HotFontUnderline = True
        Me.BtnQWeb.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.BtnQWeb.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQWeb.Image = CType(resources.GetObject("BtnQWeb.Image"), System.Drawing.Image)
        Me.BtnQWeb.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQWeb.Name = "BtnQWeb"
        Me.BtnQWeb.Text = "Visit Website"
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
        Me.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Black
        Me.StyleManager.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer)))
        '
        'Frm_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1195, 771)
        Me.ControlBox = False
        Me.Controls.Add(Me.ExplorerBar)
        Me.Controls.Add(Me.MainStatus)
        Me.Controls.Add(Me.MainRibbonControl)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "Frm_main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "SolveBex.NET"
        Me.MainRibbonControl.ResumeLayout(False)
        Me.MainRibbonControl.PerformLayout()
        Me.RibbonPanel1.ResumeLayout(False)
        Me.RibbonPanel2.ResumeLayout(False)
        Me.RibbonPanel3.ResumeLayout(False)
        Me.RibbonPanel4.ResumeLayout(False)
        Me.RibbonPanel6.ResumeLayout(False)
        Me.RibbonPanel7.ResumeLayout(False)
        Me.RibbonPanel5.ResumeLayout(False)
        Me.MainStatus.ResumeLayout(False)
        Me.MainStatus.PerformLayout()
        CType(Me.ExplorerBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
