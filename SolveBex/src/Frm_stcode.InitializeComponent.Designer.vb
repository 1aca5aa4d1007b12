Partial Class Frm_stcode
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_stcode))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbStdes = New System.Windows.Forms.Label()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbStcode = New System.Windows.Forms.Label()
        Me.TxtStcode = New System.Windows.Forms.TextBox()
        Me.TxtStdes = New System.Windows.Forms.TextBox()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnSeekBuyacc = New System.Windows.Forms.Button()
        Me.BtnSeekSaleacc = New System.Windows.Forms.Button()
        Me.LbBuyacc = New System.Windows.Forms.Label()
        Me.TxtBuyacc = New System.Windows.Forms.TextBox()
        Me.TxtSaleacc = New System.Windows.Forms.TextBox()
        Me.LbSaleacc = New System.Windows.Forms.Label()
        Me.BtnWebcam = New System.Windows.Forms.Button()
        Me.BtnRunningdoc = New System.Windows.Forms.Button()
        Me.BtnRefreshLocation = New System.Windows.Forms.Button()
        Me.LbLocationmain = New System.Windows.Forms.Label()
        Me.ComboLocationmain = New System.Windows.Forms.ComboBox()
        Me.LbStminus = New System.Windows.Forms.Label()
        Me.ComboStminus = New System.Windows.Forms.ComboBox()
        Me.LbSNtype = New System.Windows.Forms.Label()
        Me.ComboSNtype = New System.Windows.Forms.ComboBox()
        Me.LbSize = New System.Windows.Forms.Label()
        Me.TxtStsize = New System.Windows.Forms.TextBox()
        Me.LbStmodel = New System.Windows.Forms.Label()
        Me.TxtStmodel = New System.Windows.Forms.TextBox()
        Me.ComboClasscode = New System.Windows.Forms.ComboBox()
        Me.LbClasscode = New System.Windows.Forms.Label()
        Me.BtnRefreshClass = New System.Windows.Forms.Button()
        Me.ComboColorcode = New System.Windows.Forms.ComboBox()
        Me.LbColorcode = New System.Windows.Forms.Label()
        Me.BtnRefreshColor = New System.Windows.Forms.Button()
        Me.ComboBrandcode = New System.Windows.Forms.ComboBox()
        Me.LbBrandcode = New System.Windows.Forms.Label()
        Me.BtnRefreshBrand = New System.Windows.Forms.Button()
        Me.TxtStcomments = New System.Windows.Forms.TextBox()
        Me.LbStcomments = New System.Windows.Forms.Label()
        Me.LbStcount = New System.Windows.Forms.Label()
        Me.TxtStcount = New System.Windows.Forms.TextBox()
        Me.TxtStdcost = New DevExpress.XtraEditors.CalcEdit()
        Me.LbStdcost = New System.Windows.Forms.Label()
        Me.LbExpdate = New System.Windows.Forms.Label()
        Me.ComboStgroupcode = New System.Windows.Forms.ComboBox()
        Me.LbStgroupcode = New System.Windows.Forms.Label()
        Me.TxtExpdate = New DevExpress.XtraEditors.CalcEdit()
        Me.BtnRefreshstgroup = New System.Windows.Forms.Button()
        Me.TxtMinquan = New DevExpress.XtraEditors.CalcEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtMaxquan = New DevExpress.XtraEditors.CalcEdit()
        Me.LbMinquan = New System.Windows.Forms.Label()
        Me.LbMaxquan = New System.Windows.Forms.Label()
        Me.ComboCuttype = New System.Windows.Forms.ComboBox()
        Me.LbCosttype = New System.Windows.Forms.Label()
        Me.LbCuttype = New System.Windows.Forms.Label()
        Me.ComboCosttype = New System.Windows.Forms.ComboBox()
        Me.BtnClearImg = New System.Windows.Forms.Button()
        Me.BtnOpenFile = New System.Windows.Forms.Button()
        Me.Picture = New System.Windows.Forms.PictureBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Barcodeitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Usecount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcut = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpMacut = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.PriceA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpMapriceA = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.PriceB = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpMapriceB = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.PriceC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpMapriceC = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.PriceD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpMapriceD = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.PriceE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpMapriceE = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.CheckBoxVatcalc = New System.Windows.Forms.CheckBox()
        Me.BtnDeleteitem = New System.Windows.Forms.Button()
        Me.BtnAditem = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.BtnRefreshLocationseek = New System.Windows.Forms.Button()
        Me.LabelLocationSeek = New System.Windows.Forms.Label()
        Me.ComboLocationSeek = New System.Windows.Forms.ComboBox()
        Me.BtnCalcStcard = New System.Windows.Forms.Button()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.LbEndday = New System.Windows.Forms.Label()
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit()
        Me.LbBeginday = New System.Windows.Forms.Label()
        Me.GridControlStcard = New DevExpress.XtraGrid.GridControl()
        Me.GridViewStcard = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Locationcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Days = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Times = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Srcdoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Refdoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Part = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Inseries = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SNstatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Instock = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpInstock = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Incost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpIncost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Insumcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RInsumcost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Outseries = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Outstock = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpOutstock = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Outcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpOutcost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Outsumcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpOutsumcost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Usercode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LbStremainsumcost = New System.Windows.Forms.Label()
        Me.LbStremainsumcostdata = New System.Windows.Forms.Label()
        Me.LbTotaloutstockdata = New System.Windows.Forms.Label()
        Me.LbTotaloutstock = New System.Windows.Forms.Label()
        Me.LbTotalinstockdata = New System.Windows.Forms.Label()
        Me.LbTotalinstock = New System.Windows.Forms.Label()
        Me.LbStremain = New System.Windows.Forms.Label()
        Me.LbTotalalldata = New System.Windows.Forms.Label()
        Me.LbStremaindata = New System.Windows.Forms.Label()
        Me.LbTotalall = New System.Windows.Forms.Label()
        Me.LbStdayprocess = New System.Windows.Forms.Label()
        Me.LbStcostbyunitdata = New System.Windows.Forms.Label()
        Me.LbTotalremain = New System.Windows.Forms.Label()
        Me.LbStdayprocessdata = New System.Windows.Forms.Label()
        Me.LbRemaindata = New System.Windows.Forms.Label()
        Me.LbStcostbyunit = New System.Windows.Forms.Label()
        Me.LbTotalremaindata = New System.Windows.Forms.Label()
        Me.LbRemain = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.BtnOpenlinkfile = New System.Windows.Forms.Button()
        Me.GridControlStdoclink = New DevExpress.XtraGrid.GridControl()
        Me.GridViewStdoclink = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stdoclinkitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdoclinkday = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdoclinkdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdoclinkpath = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpStdoclinlpath = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.BtnDeleteitemStdoclink = New System.Windows.Forms.Button()
        Me.BtnAditemStdoclink = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekstcode = New System.Windows.Forms.Button()
        Me.TxtSeekstcode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekstcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekstcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit19 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit20 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit21 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit22 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit23 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit24 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtStdcost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtExpdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMinquan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMaxquan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMacut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlStcard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewStcard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpInstock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpIncost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RInsumcost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpOutstock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpOutcost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpOutsumcost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.GridControlStdoclink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewStdoclink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpStdoclinlpath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekstcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekstcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripDel, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1739, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'ToolStripSave
        '
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
        '
        'ToolStripDel
        '
        Me.ToolStripDel.Image = CType(resources.GetObject("ToolStripDel.Image"), System.Drawing.Image)
        Me.ToolStripDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDel.Name = "ToolStripDel"
        Me.ToolStripDel.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripDel.Text = "ลบ (F3)  "
        Me.ToolStripDel.ToolTipText = "ลบข้อมูล"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripClear
        '
        Me.ToolStripClear.Image = CType(resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)  "
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
        '
        'ToolStripPrint
        '
        Me.ToolStripPrint.Image = CType(resources.GetObject("ToolStripPrint.Image"), System.Drawing.Image)
        Me.ToolStripPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripPrint.Name = "ToolStripPrint"
        Me.ToolStripPrint.Size = New System.Drawing.Size(84, 28)
        Me.ToolStripPrint.Text = "พิมพ์ (F5) "
        Me.ToolStripPrint.ToolTipText = "พิมพ์ข้อมูล"
        '
        'ToolStripDesign
        '
        Me.ToolStripDesign.Image = CType(resources.GetObject("ToolStripDesign.Image"), System.Drawing.Image)
        Me.ToolStripDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDesign.Name = "ToolStripDesign"
        Me.ToolStripDesign.Size = New System.Drawing.Size(97, 28)
        Me.ToolStripDesign.Text = "ออกแบบ (F6)"
        Me.ToolStripDesign.ToolTipText = "ออกแบบรายงาน"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'LbStdes
        '
        Me.LbStdes.AutoSize = True
        Me.LbStdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStdes.Location = New System.Drawing.Point(353, 20)
        Me.LbStdes.Name = "LbStdes"
        Me.LbStdes.Size = New System.Drawing.Size(61, 13)
        Me.LbStdes.TabIndex = 68
        Me.LbStdes.Text = "รายละเอียด"
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(317, 15)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbStcode
        '
        Me.LbStcode.AutoSize = True
        Me.LbStcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcode.Location = New System.Drawing.Point(10, 20)
        Me.LbStcode.Name = "LbStcode"
        Me.LbStcode.Size = New System.Drawing.Size(52, 13)
        Me.LbStcode.TabIndex = 66
        Me.LbStcode.Text = "รหัสสินค้า"
        '
        'TxtStcode
        '
        Me.TxtStcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtStcode.Location = New System.Drawing.Point(121, 17)
        Me.TxtStcode.MaxLength = 30
        Me.TxtStcode.Name = "TxtStcode"
        Me.TxtStcode.Size = New System.Drawing.Size(157, 20)
        Me.TxtStcode.TabIndex = 0
        '
        'TxtStdes
        '
        Me.TxtStdes.Location = New System.Drawing.Point(427, 17)
        Me.TxtStdes.MaxLength = 200
        Me.TxtStdes.Name = "TxtStdes"
        Me.TxtStdes.Size = New System.Drawing.Size(561, 20)
        Me.TxtStdes.TabIndex = 2
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "cabinet.png")
        Me.ImageList.Images.SetKeyName(2, "book_green.png")
        Me.ImageList.Images.SetKeyName(3, "view.png")
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 810)
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.BtnSeekBuyacc)
        Me.TabPage1.Controls.Add(Me.BtnSeekSaleacc)
        Me.TabPage1.Controls.Add(Me.LbBuyacc)
        Me.TabPage1.Controls.Add(Me.TxtBuyacc)
        Me.TabPage1.Controls.Add(Me.TxtSaleacc)
        Me.TabPage1.Controls.Add(Me.LbSaleacc)
        Me.TabPage1.Controls.Add(Me.BtnWebcam)
        Me.TabPage1.Controls.Add(Me.BtnRunningdoc)
        Me.TabPage1.Controls.Add(Me.BtnRefreshLocation)
        Me.TabPage1.Controls.Add(Me.LbLocationmain)
        Me.TabPage1.Controls.Add(Me.ComboLocationmain)
        Me.TabPage1.Controls.Add(Me.LbStminus)
        Me.TabPage1.Controls.Add(Me.ComboStminus)
        Me.TabPage1.Controls.Add(Me.LbSNtype)
        Me.TabPage1.Controls.Add(Me.ComboSNtype)
        Me.TabPage1.Controls.Add(Me.LbSize)
        Me.TabPage1.Controls.Add(Me.TxtStsize)
        Me.TabPage1.Controls.Add(Me.LbStmodel)
        Me.TabPage1.Controls.Add(Me.TxtStmodel)
        Me.TabPage1.Controls.Add(Me.ComboClasscode)
        Me.TabPage1.Controls.Add(Me.LbClasscode)
        Me.TabPage1.Controls.Add(Me.BtnRefreshClass)
        Me.TabPage1.Controls.Add(Me.ComboColorcode)
        Me.TabPage1.Controls.Add(Me.LbColorcode)
        Me.TabPage1.Controls.Add(Me.BtnRefreshColor)
        Me.TabPage1.Controls.Add(Me.ComboBrandcode)
        Me.TabPage1.Controls.Add(Me.LbBrandcode)
        Me.TabPage1.Controls.Add(Me.BtnRefreshBrand)
        Me.TabPage1.Controls.Add(Me.TxtStcomments)
        Me.TabPage1.Controls.Add(Me.LbStcomments)
        Me.TabPage1.Controls.Add(Me.LbStcount)
        Me.TabPage1.Controls.Add(Me.TxtStcount)
        Me.TabPage1.Controls.Add(Me.TxtStdcost)
        Me.TabPage1.Controls.Add(Me.LbStdcost)
        Me.TabPage1.Controls.Add(Me.LbExpdate)
        Me.TabPage1.Controls.Add(Me.ComboStgroupcode)
        Me.TabPage1.Controls.Add(Me.LbStgroupcode)
        Me.TabPage1.Controls.Add(Me.TxtExpdate)
        Me.TabPage1.Controls.Add(Me.BtnRefreshstgroup)
        Me.TabPage1.Controls.Add(Me.TxtMinquan)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.TxtMaxquan)
        Me.TabPage1.Controls.Add(Me.LbMinquan)
        Me.TabPage1.Controls.Add(Me.LbMaxquan)
        Me.TabPage1.Controls.Add(Me.ComboCuttype)
        Me.TabPage1.Controls.Add(Me.LbCosttype)
        Me.TabPage1.Controls.Add(Me.LbCuttype)
        Me.TabPage1.Controls.Add(Me.ComboCosttype)
        Me.TabPage1.Controls.Add(Me.BtnClearImg)
        Me.TabPage1.Controls.Add(Me.BtnOpenFile)
        Me.TabPage1.Controls.Add(Me.Picture)
        Me.TabPage1.Controls.Add(Me.TxtStcode)
        Me.TabPage1.Controls.Add(Me.LbStcode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.LbStdes)
        Me.TabPage1.Controls.Add(Me.TxtStdes)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.CheckBoxVatcalc)
        Me.TabPage1.Controls.Add(Me.BtnDeleteitem)
        Me.TabPage1.Controls.Add(Me.BtnAditem)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลรหัสสินค้า"
        '
        'BtnSeekBuyacc
        '
        Me.BtnSeekBuyacc.Image = CType(resources.GetObject("BtnSeekBuyacc.Image"), System.Drawing.Image)
        Me.BtnSeekBuyacc.Location = New System.Drawing.Point(623, 280)
        Me.BtnSeekBuyacc.Name = "BtnSeekBuyacc"
        Me.BtnSeekBuyacc.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekBuyacc.TabIndex = 168
        Me.BtnSeekBuyacc.TabStop = False
        Me.BtnSeekBuyacc.UseVisualStyleBackColor = True
        '
        'BtnSeekSaleacc
        '
        Me.BtnSeekSaleacc.Image = CType(resources.GetObject("BtnSeekSaleacc.Image"), System.Drawing.Image)
        Me.BtnSeekSaleacc.Location = New System.Drawing.Point(317, 280)
        Me.BtnSeekSaleacc.Name = "BtnSeekSaleacc"
        Me.BtnSeekSaleacc.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekSaleacc.TabIndex = 167
        Me.BtnSeekSaleacc.TabStop = False
        Me.BtnSeekSaleacc.UseVisualStyleBackColor = True
        '
        'LbBuyacc
        '
        Me.LbBuyacc.AutoSize = True
        Me.LbBuyacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBuyacc.Location = New System.Drawing.Point(353, 285)
        Me.LbBuyacc.Name = "LbBuyacc"
        Me.LbBuyacc.Size = New System.Drawing.Size(104, 13)
        Me.LbBuyacc.TabIndex = 166
        Me.LbBuyacc.Text = "บ/ช สำหรับการจัดซื้อ"
        '
        'TxtBuyacc
        '
        Me.TxtBuyacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBuyacc.Location = New System.Drawing.Point(463, 282)
        Me.TxtBuyacc.MaxLength = 30
        Me.TxtBuyacc.Name = "TxtBuyacc"
        Me.TxtBuyacc.Size = New System.Drawing.Size(154, 20)
        Me.TxtBuyacc.TabIndex = 21
        '
        'TxtSaleacc
        '
        Me.TxtSaleacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSaleacc.Location = New System.Drawing.Point(121, 282)
        Me.TxtSaleacc.MaxLength = 30
        Me.TxtSaleacc.Name = "TxtSaleacc"
        Me.TxtSaleacc.Size = New System.Drawing.Size(190, 20)
        Me.TxtSaleacc.TabIndex = 20
        '
        'LbSaleacc
        '
        Me.LbSaleacc.AutoSize = True
        Me.LbSaleacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaleacc.Location = New System.Drawing.Point(10, 285)
        Me.LbSaleacc.Name = "LbSaleacc"
        Me.LbSaleacc.Size = New System.Drawing.Size(96, 13)
        Me.LbSaleacc.TabIndex = 165
        Me.LbSaleacc.Text = "บ/ช สำหรับการขาย"
        '
        'BtnWebcam
        '
        Me.BtnWebcam.Image = CType(resources.GetObject("BtnWebcam.Image"), System.Drawing.Image)
        Me.BtnWebcam.Location = New System.Drawing.Point(961, 254)
        Me.BtnWebcam.Name = "BtnWebcam"
        Me.BtnWebcam.Size = New System.Drawing.Size(27, 23)
        Me.BtnWebcam.TabIndex = 162
        Me.BtnWebcam.TabStop = False
        Me.BtnWebcam.UseVisualStyleBackColor = True
        '
        'BtnRunningdoc
        '
        Me.BtnRunningdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRunningdoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRunningdoc.Location = New System.Drawing.Point(284, 15)
        Me.BtnRunningdoc.Name = "BtnRunningdoc"
        Me.BtnRunningdoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRunningdoc.TabIndex = 161
        Me.BtnRunningdoc.TabStop = False
        Me.BtnRunningdoc.Text = "R"
        Me.BtnRunningdoc.UseVisualStyleBackColor = True
        '
        'BtnRefreshLocation
        '
        Me.BtnRefreshLocation.Image = CType(resources.GetObject("BtnRefreshLocation.Image"), System.Drawing.Image)
        Me.BtnRefreshLocation.Location = New System.Drawing.Point(317, 148)
        Me.BtnRefreshLocation.Name = "BtnRefreshLocation"
        Me.BtnRefreshLocation.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshLocation.TabIndex = 160
        Me.BtnRefreshLocation.TabStop = False
        Me.BtnRefreshLocation.UseVisualStyleBackColor = True
        '
        'LbLocationmain
        '
        Me.LbLocationmain.AutoSize = True
        Me.LbLocationmain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbLocationmain.Location = New System.Drawing.Point(10, 153)
        Me.LbLocationmain.Name = "LbLocationmain"
        Me.LbLocationmain.Size = New System.Drawing.Size(64, 13)
        Me.LbLocationmain.TabIndex = 159
        Me.LbLocationmain.Text = "รหัสคลังหลัก"
        '
        'ComboLocationmain
        '
        Me.ComboLocationmain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLocationmain.FormattingEnabled = True
        Me.ComboLocationmain.Location = New System.Drawing.Point(121, 150)
        Me.ComboLocationmain.Name = "ComboLocationmain"
        Me.ComboLocationmain.Size = New System.Drawing.Size(190, 21)
        Me.ComboLocationmain.TabIndex = 10
        '
        'LbStminus
        '
        Me.LbStminus.AutoSize = True
        Me.LbStminus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStminus.Location = New System.Drawing.Point(354, 153)
        Me.LbStminus.Name = "LbStminus"
        Me.LbStminus.Size = New System.Drawing.Size(60, 13)
        Me.LbStminus.TabIndex = 157
        Me.LbStminus.Text = "สินค้าติดลบ"
        '
        'ComboStminus
        '
        Me.ComboStminus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStminus.FormattingEnabled = True
        Me.ComboStminus.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboStminus.Location = New System.Drawing.Point(427, 150)
        Me.ComboStminus.Name = "ComboStminus"
        Me.ComboStminus.Size = New System.Drawing.Size(190, 21)
        Me.ComboStminus.TabIndex = 11
        '
        'LbSNtype
        '
        Me.LbSNtype.AutoSize = True
        Me.LbSNtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSNtype.Location = New System.Drawing.Point(10, 235)
        Me.LbSNtype.Name = "LbSNtype"
        Me.LbSNtype.Size = New System.Drawing.Size(56, 13)
        Me.LbSNtype.TabIndex = 155
        Me.LbSNtype.Text = "สินค้า S/N"
        '
        'ComboSNtype
        '
        Me.ComboSNtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSNtype.FormattingEnabled = True
        Me.ComboSNtype.Items.AddRange(New Object() {"N = ไม่มี Series", "Y = มี Series", "F = FIFO"})
        Me.ComboSNtype.Location = New System.Drawing.Point(121, 231)
        Me.ComboSNtype.Name = "ComboSNtype"
        Me.ComboSNtype.Size = New System.Drawing.Size(190, 21)
        Me.ComboSNtype.TabIndex = 18
        '
        'LbSize
        '
        Me.LbSize.AutoSize = True
        Me.LbSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSize.Location = New System.Drawing.Point(384, 234)
        Me.LbSize.Name = "LbSize"
        Me.LbSize.Size = New System.Drawing.Size(33, 13)
        Me.LbSize.TabIndex = 153
        Me.LbSize.Text = "ขนาด"
        '
        'TxtStsize
        '
        Me.TxtStsize.Location = New System.Drawing.Point(427, 231)
        Me.TxtStsize.MaxLength = 100
        Me.TxtStsize.Name = "TxtStsize"
        Me.TxtStsize.Size = New System.Drawing.Size(189, 20)
        Me.TxtStsize.TabIndex = 17
        '
        'LbStmodel
        '
        Me.LbStmodel.AutoSize = True
        Me.LbStmodel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStmodel.Location = New System.Drawing.Point(359, 207)
        Me.LbStmodel.Name = "LbStmodel"
        Me.LbStmodel.Size = New System.Drawing.Size(55, 13)
        Me.LbStmodel.TabIndex = 151
        Me.LbStmodel.Text = "แบบสินค้า"
        '
        'TxtStmodel
        '
        Me.TxtStmodel.Location = New System.Drawing.Point(427, 204)
        Me.TxtStmodel.MaxLength = 100
        Me.TxtStmodel.Name = "TxtStmodel"
        Me.TxtStmodel.Size = New System.Drawing.Size(190, 20)
        Me.TxtStmodel.TabIndex = 16
        '
        'ComboClasscode
        '
        Me.ComboClasscode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboClasscode.FormattingEnabled = True
        Me.ComboClasscode.Location = New System.Drawing.Point(121, 204)
        Me.ComboClasscode.Name = "ComboClasscode"
        Me.ComboClasscode.Size = New System.Drawing.Size(190, 21)
        Me.ComboClasscode.TabIndex = 15
        '
        'LbClasscode
        '
        Me.LbClasscode.AutoSize = True
        Me.LbClasscode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbClasscode.Location = New System.Drawing.Point(10, 207)
        Me.LbClasscode.Name = "LbClasscode"
        Me.LbClasscode.Size = New System.Drawing.Size(66, 13)
        Me.LbClasscode.TabIndex = 148
        Me.LbClasscode.Text = "รหัสรุ่นสินค้า"
        '
        'BtnRefreshClass
        '
        Me.BtnRefreshClass.Image = CType(resources.GetObject("BtnRefreshClass.Image"), System.Drawing.Image)
        Me.BtnRefreshClass.Location = New System.Drawing.Point(317, 203)
        Me.BtnRefreshClass.Name = "BtnRefreshClass"
        Me.BtnRefreshClass.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshClass.TabIndex = 149
        Me.BtnRefreshClass.TabStop = False
        Me.BtnRefreshClass.UseVisualStyleBackColor = True
        '
        'ComboColorcode
        '
        Me.ComboColorcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboColorcode.FormattingEnabled = True
        Me.ComboColorcode.Location = New System.Drawing.Point(427, 177)
        Me.ComboColorcode.Name = "ComboColorcode"
        Me.ComboColorcode.Size = New System.Drawing.Size(157, 21)
        Me.ComboColorcode.TabIndex = 13
        '
        'LbColorcode
        '
        Me.LbColorcode.AutoSize = True
        Me.LbColorcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbColorcode.Location = New System.Drawing.Point(359, 180)
        Me.LbColorcode.Name = "LbColorcode"
        Me.LbColorcode.Size = New System.Drawing.Size(58, 13)
        Me.LbColorcode.TabIndex = 145
        Me.LbColorcode.Text = "รหัสสีสินค้า"
        '
        'BtnRefreshColor
        '
        Me.BtnRefreshColor.Image = CType(resources.GetObject("BtnRefreshColor.Image"), System.Drawing.Image)
        Me.BtnRefreshColor.Location = New System.Drawing.Point(590, 176)
        Me.BtnRefreshColor.Name = "BtnRefreshColor"
        Me.BtnRefreshColor.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshColor.TabIndex = 146
        Me.BtnRefreshColor.TabStop = False
        Me.BtnRefreshColor.UseVisualStyleBackColor = True
        '
        'ComboBrandcode
        '
        Me.ComboBrandcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBrandcode.FormattingEnabled = True
        Me.ComboBrandcode.Location = New System.Drawing.Point(121, 177)
        Me.ComboBrandcode.Name = "ComboBrandcode"
        Me.ComboBrandcode.Size = New System.Drawing.Size(190, 21)
        Me.ComboBrandcode.TabIndex = 12
        '
        'LbBrandcode
        '
        Me.LbBrandcode.AutoSize = True
        Me.LbBrandcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBrandcode.Location = New System.Drawing.Point(10, 180)
        Me.LbBrandcode.Name = "LbBrandcode"
        Me.LbBrandcode.Size = New System.Drawing.Size(72, 13)
        Me.LbBrandcode.TabIndex = 142
        Me.LbBrandcode.Text = "รหัสยี่ห้อสินค้า"
        '
        'BtnRefreshBrand
        '
        Me.BtnRefreshBrand.Image = CType(resources.GetObject("BtnRefreshBrand.Image"), System.Drawing.Image)
        Me.BtnRefreshBrand.Location = New System.Drawing.Point(317, 176)
        Me.BtnRefreshBrand.Name = "BtnRefreshBrand"
        Me.BtnRefreshBrand.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshBrand.TabIndex = 143
        Me.BtnRefreshBrand.TabStop = False
        Me.BtnRefreshBrand.UseVisualStyleBackColor = True
        '
        'TxtStcomments
        '
        Me.TxtStcomments.Location = New System.Drawing.Point(121, 257)
        Me.TxtStcomments.MaxLength = 200
        Me.TxtStcomments.Name = "TxtStcomments"
        Me.TxtStcomments.Size = New System.Drawing.Size(495, 20)
        Me.TxtStcomments.TabIndex = 19
        '
        'LbStcomments
        '
        Me.LbStcomments.AutoSize = True
        Me.LbStcomments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcomments.Location = New System.Drawing.Point(10, 260)
        Me.LbStcomments.Name = "LbStcomments"
        Me.LbStcomments.Size = New System.Drawing.Size(52, 13)
        Me.LbStcomments.TabIndex = 136
        Me.LbStcomments.Text = "หมายเหตุ"
        '
        'LbStcount
        '
        Me.LbStcount.AutoSize = True
        Me.LbStcount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcount.Location = New System.Drawing.Point(344, 127)
        Me.LbStcount.Name = "LbStcount"
        Me.LbStcount.Size = New System.Drawing.Size(70, 13)
        Me.LbStcount.TabIndex = 124
        Me.LbStcount.Text = "หน่วยนับหลัก"
        '
        'TxtStcount
        '
        Me.TxtStcount.Location = New System.Drawing.Point(427, 124)
        Me.TxtStcount.MaxLength = 150
        Me.TxtStcount.Name = "TxtStcount"
        Me.TxtStcount.Size = New System.Drawing.Size(190, 20)
        Me.TxtStcount.TabIndex = 9
        '
        'TxtStdcost
        '
        Me.TxtStdcost.Location = New System.Drawing.Point(121, 124)
        Me.TxtStdcost.Name = "TxtStdcost"
        Me.TxtStdcost.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtStdcost.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtStdcost.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtStdcost.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtStdcost.Properties.EditFormat.FormatString = "n2"
        Me.TxtStdcost.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtStdcost.Size = New System.Drawing.Size(190, 20)
        Me.TxtStdcost.TabIndex = 8
        '
        'LbStdcost
        '
        Me.LbStdcost.AutoSize = True
        Me.LbStdcost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStdcost.Location = New System.Drawing.Point(10, 127)
        Me.LbStdcost.Name = "LbStdcost"
        Me.LbStdcost.Size = New System.Drawing.Size(104, 13)
        Me.LbStdcost.TabIndex = 125
        Me.LbStdcost.Text = "ราคาต้นทุนมาตรฐาน"
        '
        'LbExpdate
        '
        Me.LbExpdate.AutoSize = True
        Me.LbExpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbExpdate.Location = New System.Drawing.Point(621, 260)
        Me.LbExpdate.Name = "LbExpdate"
        Me.LbExpdate.Size = New System.Drawing.Size(72, 13)
        Me.LbExpdate.TabIndex = 126
        Me.LbExpdate.Text = "สินค้าหมดอายุ"
        '
        'ComboStgroupcode
        '
        Me.ComboStgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStgroupcode.FormattingEnabled = True
        Me.ComboStgroupcode.Location = New System.Drawing.Point(121, 44)
        Me.ComboStgroupcode.Name = "ComboStgroupcode"
        Me.ComboStgroupcode.Size = New System.Drawing.Size(463, 21)
        Me.ComboStgroupcode.TabIndex = 3
        '
        'LbStgroupcode
        '
        Me.LbStgroupcode.AutoSize = True
        Me.LbStgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStgroupcode.Location = New System.Drawing.Point(10, 49)
        Me.LbStgroupcode.Name = "LbStgroupcode"
        Me.LbStgroupcode.Size = New System.Drawing.Size(53, 13)
        Me.LbStgroupcode.TabIndex = 127
        Me.LbStgroupcode.Text = "กลุ่มสินค้า"
        '
        'TxtExpdate
        '
        Me.TxtExpdate.Location = New System.Drawing.Point(699, 257)
        Me.TxtExpdate.Name = "TxtExpdate"
        Me.TxtExpdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtExpdate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtExpdate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtExpdate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtExpdate.Properties.EditFormat.FormatString = "n2"
        Me.TxtExpdate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtExpdate.Size = New System.Drawing.Size(96, 20)
        Me.TxtExpdate.TabIndex = 14
        '
        'BtnRefreshstgroup
        '
        Me.BtnRefreshstgroup.Image = CType(resources.GetObject("BtnRefreshstgroup.Image"), System.Drawing.Image)
        Me.BtnRefreshstgroup.Location = New System.Drawing.Point(589, 44)
        Me.BtnRefreshstgroup.Name = "BtnRefreshstgroup"
        Me.BtnRefreshstgroup.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshstgroup.TabIndex = 128
        Me.BtnRefreshstgroup.TabStop = False
        Me.BtnRefreshstgroup.UseVisualStyleBackColor = True
        '
        'TxtMinquan
        '
        Me.TxtMinquan.Location = New System.Drawing.Point(121, 71)
        Me.TxtMinquan.Name = "TxtMinquan"
        Me.TxtMinquan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMinquan.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtMinquan.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMinquan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMinquan.Properties.EditFormat.FormatString = "n2"
        Me.TxtMinquan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMinquan.Size = New System.Drawing.Size(190, 20)
        Me.TxtMinquan.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 129
        '
        'TxtMaxquan
        '
        Me.TxtMaxquan.Location = New System.Drawing.Point(426, 71)
        Me.TxtMaxquan.Name = "TxtMaxquan"
        Me.TxtMaxquan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMaxquan.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtMaxquan.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMaxquan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMaxquan.Properties.EditFormat.FormatString = "n2"
        Me.TxtMaxquan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMaxquan.Size = New System.Drawing.Size(190, 20)
        Me.TxtMaxquan.TabIndex = 5
        '
        'LbMinquan
        '
        Me.LbMinquan.AutoSize = True
        Me.LbMinquan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMinquan.Location = New System.Drawing.Point(10, 74)
        Me.LbMinquan.Name = "LbMinquan"
        Me.LbMinquan.Size = New System.Drawing.Size(65, 13)
        Me.LbMinquan.TabIndex = 133
        Me.LbMinquan.Text = "จำนวนต่ำสุด"
        '
        'LbMaxquan
        '
        Me.LbMaxquan.AutoSize = True
        Me.LbMaxquan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMaxquan.Location = New System.Drawing.Point(350, 74)
        Me.LbMaxquan.Name = "LbMaxquan"
        Me.LbMaxquan.Size = New System.Drawing.Size(64, 13)
        Me.LbMaxquan.TabIndex = 130
        Me.LbMaxquan.Text = "จำนวนสูงสุด"
        '
        'ComboCuttype
        '
        Me.ComboCuttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCuttype.FormattingEnabled = True
        Me.ComboCuttype.Items.AddRange(New Object() {"Y = ตัดสต๊อก", "N = ไม่ตัดสต๊อก"})
        Me.ComboCuttype.Location = New System.Drawing.Point(121, 97)
        Me.ComboCuttype.Name = "ComboCuttype"
        Me.ComboCuttype.Size = New System.Drawing.Size(190, 21)
        Me.ComboCuttype.TabIndex = 6
        '
        'LbCosttype
        '
        Me.LbCosttype.AutoSize = True
        Me.LbCosttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCosttype.Location = New System.Drawing.Point(358, 99)
        Me.LbCosttype.Name = "LbCosttype"
        Me.LbCosttype.Size = New System.Drawing.Size(59, 13)
        Me.LbCosttype.TabIndex = 132
        Me.LbCosttype.Text = "ชนิดต้นทุน"
        '
        'LbCuttype
        '
        Me.LbCuttype.AutoSize = True
        Me.LbCuttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCuttype.Location = New System.Drawing.Point(10, 100)
        Me.LbCuttype.Name = "LbCuttype"
        Me.LbCuttype.Size = New System.Drawing.Size(102, 13)
        Me.LbCuttype.TabIndex = 131
        Me.LbCuttype.Text = "ประเภทการตัดสต๊อก"
        '
        'ComboCosttype
        '
        Me.ComboCosttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCosttype.FormattingEnabled = True
        Me.ComboCosttype.Items.AddRange(New Object() {"1 = ต้นทุนมาตรฐาน", "2 = ต้นทุนเฉลี่ย", "3 = ไม่คิดต้นทุน", "4 = FIFO"})
        Me.ComboCosttype.Location = New System.Drawing.Point(426, 97)
        Me.ComboCosttype.Name = "ComboCosttype"
        Me.ComboCosttype.Size = New System.Drawing.Size(190, 21)
        Me.ComboCosttype.TabIndex = 7
        '
        'BtnClearImg
        '
        Me.BtnClearImg.Image = CType(resources.GetObject("BtnClearImg.Image"), System.Drawing.Image)
        Me.BtnClearImg.Location = New System.Drawing.Point(928, 254)
        Me.BtnClearImg.Name = "BtnClearImg"
        Me.BtnClearImg.Size = New System.Drawing.Size(27, 23)
        Me.BtnClearImg.TabIndex = 115
        Me.BtnClearImg.TabStop = False
        Me.BtnClearImg.UseVisualStyleBackColor = True
        '
        'BtnOpenFile
        '
        Me.BtnOpenFile.Image = CType(resources.GetObject("BtnOpenFile.Image"), System.Drawing.Image)
        Me.BtnOpenFile.Location = New System.Drawing.Point(895, 255)
        Me.BtnOpenFile.Name = "BtnOpenFile"
        Me.BtnOpenFile.Size = New System.Drawing.Size(27, 23)
        Me.BtnOpenFile.TabIndex = 114
        Me.BtnOpenFile.TabStop = False
        Me.BtnOpenFile.UseVisualStyleBackColor = True
        '
        'Picture
        '
        Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture.Location = New System.Drawing.Point(623, 44)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(365, 207)
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture.TabIndex = 113
        Me.Picture.TabStop = False
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 309)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpMapriceA, Me.RpMapriceB, Me.RpMapriceC, Me.RpMapriceD, Me.RpMapriceE, Me.RpMacut})
        Me.GridControl.Size = New System.Drawing.Size(980, 439)
        Me.GridControl.TabIndex = 22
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
        Me.GridView.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridView.Appearance.HeaderPanel.Options.UseBorderColor = True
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
        Me.GridView.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.Row.Options.UseBackColor = True
        Me.GridView.Appearance.Row.Options.UseForeColor = True
        Me.GridView.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridView.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridView.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridView.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridView.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridView.Appearance.VertLine.Options.UseBackColor = True
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stitem, Me.Barcodeitem, Me.Usecount, Me.Stcut, Me.PriceA, Me.PriceB, Me.PriceC, Me.PriceD, Me.PriceE})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.EnableAppearanceOddRow = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.OptionsView.ShowIndicator = False
        Me.GridView.PaintStyleName = "Office2003"
        '
        'Stitem
        '
        Me.Stitem.Caption = "No."
        Me.Stitem.FieldName = "Stitem"
        Me.Stitem.Name = "Stitem"
        Me.Stitem.OptionsColumn.AllowEdit = False
        Me.Stitem.OptionsColumn.AllowFocus = False
        Me.Stitem.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stitem.OptionsFilter.AllowAutoFilter = False
        Me.Stitem.OptionsFilter.AllowFilter = False
        Me.Stitem.Width = 31
        '
        'Barcodeitem
        '
        Me.Barcodeitem.Caption = "รหัสบาร์โค๊ด"
        Me.Barcodeitem.FieldName = "Barcodeitem"
        Me.Barcodeitem.Name = "Barcodeitem"
        Me.Barcodeitem.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Barcodeitem.OptionsFilter.AllowFilter = False
        Me.Barcodeitem.Visible = True
        Me.Barcodeitem.VisibleIndex = 1
        Me.Barcodeitem.Width = 138
        '
        'Usecount
        '
        Me.Usecount.Caption = "หน่วยนับเรียกใช้"
        Me.Usecount.FieldName = "Usecount"
        Me.Usecount.Name = "Usecount"
        Me.Usecount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Usecount.OptionsFilter.AllowAutoFilter = False
        Me.Usecount.OptionsFilter.AllowFilter = False
        Me.Usecount.Visible = True
        Me.Usecount.VisibleIndex = 0
        Me.Usecount.Width = 212
        '
        'Stcut
        '
        Me.Stcut.Caption = "อัตราส่วนตัดสต๊อก"
        Me.Stcut.ColumnEdit = Me.RpMacut
        Me.Stcut.DisplayFormat.FormatString = "n2"
        Me.Stcut.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Stcut.FieldName = "Stcut"
        Me.Stcut.Name = "Stcut"
        Me.Stcut.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stcut.OptionsFilter.AllowAutoFilter = False
        Me.Stcut.OptionsFilter.AllowFilter = False
        Me.Stcut.Visible = True
        Me.Stcut.VisibleIndex = 2
        Me.Stcut.Width = 105
        '
        'RpMacut
        '
        Me.RpMacut.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMacut.AutoHeight = False
        Me.RpMacut.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMacut.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpMacut.DisplayFormat.FormatString = "n2"
        Me.RpMacut.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMacut.EditFormat.FormatString = "n2"
        Me.RpMacut.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMacut.Mask.EditMask = "n2"
        Me.RpMacut.Name = "RpMacut"
        '
        'PriceA
        '
        Me.PriceA.Caption = "ราคาขาย A"
        Me.PriceA.ColumnEdit = Me.RpMapriceA
        Me.PriceA.DisplayFormat.FormatString = "n2"
        Me.PriceA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PriceA.FieldName = "PriceA"
        Me.PriceA.Name = "PriceA"
        Me.PriceA.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.PriceA.OptionsFilter.AllowAutoFilter = False
        Me.PriceA.OptionsFilter.AllowFilter = False
        Me.PriceA.Visible = True
        Me.PriceA.VisibleIndex = 3
        Me.PriceA.Width = 77
        '
        'RpMapriceA
        '
        Me.RpMapriceA.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMapriceA.AutoHeight = False
        Me.RpMapriceA.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceA.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpMapriceA.DisplayFormat.FormatString = "n2"
        Me.RpMapriceA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceA.EditFormat.FormatString = "n2"
        Me.RpMapriceA.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceA.Mask.EditMask = "n2"
        Me.RpMapriceA.Name = "RpMapriceA"
        '
        'PriceB
        '
        Me.PriceB.Caption = "ราคาขาย B"
        Me.PriceB.ColumnEdit = Me.RpMapriceB
        Me.PriceB.DisplayFormat.FormatString = "n2"
        Me.PriceB.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PriceB.FieldName = "PriceB"
        Me.PriceB.Name = "PriceB"
        Me.PriceB.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.PriceB.OptionsFilter.AllowAutoFilter = False
        Me.PriceB.OptionsFilter.AllowFilter = False
        Me.PriceB.Visible = True
        Me.PriceB.VisibleIndex = 4
        Me.PriceB.Width = 77
        '
        'RpMapriceB
        '
        Me.RpMapriceB.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMapriceB.AutoHeight = False
        Me.RpMapriceB.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceB.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpMapriceB.DisplayFormat.FormatString = "n2"
        Me.RpMapriceB.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceB.EditFormat.FormatString = "n2"
        Me.RpMapriceB.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceB.Mask.EditMask = "n2"
        Me.RpMapriceB.Name = "RpMapriceB"
        '
        'PriceC
        '
        Me.PriceC.Caption = "ราคาขาย C"
        Me.PriceC.ColumnEdit = Me.RpMapriceC
        Me.PriceC.DisplayFormat.FormatString = "n2"
        Me.PriceC.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PriceC.FieldName = "PriceC"
        Me.PriceC.Name = "PriceC"
        Me.PriceC.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.PriceC.OptionsFilter.AllowAutoFilter = False
        Me.PriceC.OptionsFilter.AllowFilter = False
        Me.PriceC.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Amount", "")})
        Me.PriceC.Visible = True
        Me.PriceC.VisibleIndex = 5
        Me.PriceC.Width = 77
        '
        'RpMapriceC
        '
        Me.RpMapriceC.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMapriceC.AutoHeight = False
        Me.RpMapriceC.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceC.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpMapriceC.DisplayFormat.FormatString = "n2"
        Me.RpMapriceC.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceC.EditFormat.FormatString = "n2"
        Me.RpMapriceC.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceC.Mask.EditMask = "n2"
        Me.RpMapriceC.Name = "RpMapriceC"
        '
        'PriceD
        '
        Me.PriceD.Caption = "ราคาขาย D"
        Me.PriceD.ColumnEdit = Me.RpMapriceD
        Me.PriceD.DisplayFormat.FormatString = "n2"
        Me.PriceD.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PriceD.FieldName = "PriceD"
        Me.PriceD.Name = "PriceD"
        Me.PriceD.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.PriceD.OptionsFilter.AllowAutoFilter = False
        Me.PriceD.OptionsFilter.AllowFilter = False
        Me.PriceD.Visible = True
        Me.PriceD.VisibleIndex = 6
        Me.PriceD.Width = 77
        '
        'RpMapriceD
        '
        Me.RpMapriceD.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMapriceD.AutoHeight = False
        Me.RpMapriceD.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceD.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpMapriceD.DisplayFormat.FormatString = "n2"
        Me.RpMapriceD.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceD.EditFormat.FormatString = "n2"
        Me.RpMapriceD.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceD.Mask.EditMask = "n2"
        Me.RpMapriceD.Name = "RpMapriceD"
        '
        'PriceE
        '
        Me.PriceE.Caption = "ราคาขาย E"
        Me.PriceE.ColumnEdit = Me.RpMapriceE
        Me.PriceE.DisplayFormat.FormatString = "n2"
        Me.PriceE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PriceE.FieldName = "PriceE"
        Me.PriceE.Name = "PriceE"
        Me.PriceE.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.PriceE.OptionsFilter.AllowAutoFilter = False
        Me.PriceE.OptionsFilter.AllowFilter = False
        Me.PriceE.Visible = True
        Me.PriceE.VisibleIndex = 7
        Me.PriceE.Width = 85
        '
        'RpMapriceE
        '
        Me.RpMapriceE.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMapriceE.AutoHeight = False
        Me.RpMapriceE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceE.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpMapriceE.DisplayFormat.FormatString = "n2"
        Me.RpMapriceE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceE.EditFormat.FormatString = "n2"
        Me.RpMapriceE.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceE.Mask.EditMask = "n2"
        Me.RpMapriceE.Name = "RpMapriceE"
        '
        'CheckBoxVatcalc
        '
        Me.CheckBoxVatcalc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxVatcalc.Location = New System.Drawing.Point(838, 757)
        Me.CheckBoxVatcalc.Name = "CheckBoxVatcalc"
        Me.CheckBoxVatcalc.Size = New System.Drawing.Size(150, 19)
        Me.CheckBoxVatcalc.TabIndex = 23
        Me.CheckBoxVatcalc.TabStop = False
        Me.CheckBoxVatcalc.Text = "สินค้ายกเว้นภาษีมูลค่าเพิ่ม     "
        Me.CheckBoxVatcalc.UseVisualStyleBackColor = True
        '
        'BtnDeleteitem
        '
        Me.BtnDeleteitem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDeleteitem.ForeColor = System.Drawing.Color.Red
        Me.BtnDeleteitem.Location = New System.Drawing.Point(41, 754)
        Me.BtnDeleteitem.Name = "BtnDeleteitem"
        Me.BtnDeleteitem.Size = New System.Drawing.Size(27, 23)
        Me.BtnDeleteitem.TabIndex = 138
        Me.BtnDeleteitem.TabStop = False
        Me.BtnDeleteitem.Text = "-"
        Me.BtnDeleteitem.UseVisualStyleBackColor = True
        '
        'BtnAditem
        '
        Me.BtnAditem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAditem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAditem.Location = New System.Drawing.Point(8, 754)
        Me.BtnAditem.Name = "BtnAditem"
        Me.BtnAditem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAditem.TabIndex = 137
        Me.BtnAditem.TabStop = False
        Me.BtnAditem.Text = "+"
        Me.BtnAditem.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.BtnRefreshLocationseek)
        Me.TabPage2.Controls.Add(Me.LabelLocationSeek)
        Me.TabPage2.Controls.Add(Me.ComboLocationSeek)
        Me.TabPage2.Controls.Add(Me.BtnCalcStcard)
        Me.TabPage2.Controls.Add(Me.TxtEndday)
        Me.TabPage2.Controls.Add(Me.LbEndday)
        Me.TabPage2.Controls.Add(Me.TxtBeginday)
        Me.TabPage2.Controls.Add(Me.LbBeginday)
        Me.TabPage2.Controls.Add(Me.GridControlStcard)
        Me.TabPage2.Controls.Add(Me.LbStremainsumcost)
        Me.TabPage2.Controls.Add(Me.LbStremainsumcostdata)
        Me.TabPage2.Controls.Add(Me.LbTotaloutstockdata)
        Me.TabPage2.Controls.Add(Me.LbTotaloutstock)
        Me.TabPage2.Controls.Add(Me.LbTotalinstockdata)
        Me.TabPage2.Controls.Add(Me.LbTotalinstock)
        Me.TabPage2.Controls.Add(Me.LbStremain)
        Me.TabPage2.Controls.Add(Me.LbTotalalldata)
        Me.TabPage2.Controls.Add(Me.LbStremaindata)
        Me.TabPage2.Controls.Add(Me.LbTotalall)
        Me.TabPage2.Controls.Add(Me.LbStdayprocess)
        Me.TabPage2.Controls.Add(Me.LbStcostbyunitdata)
        Me.TabPage2.Controls.Add(Me.LbTotalremain)
        Me.TabPage2.Controls.Add(Me.LbStdayprocessdata)
        Me.TabPage2.Controls.Add(Me.LbRemaindata)
        Me.TabPage2.Controls.Add(Me.LbStcostbyunit)
        Me.TabPage2.Controls.Add(Me.LbTotalremaindata)
        Me.TabPage2.Controls.Add(Me.LbRemain)
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(996, 783)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "   สต๊อกการ์ดสินค้า   "
        '
        'BtnRefreshLocationseek
        '
        Me.BtnRefreshLocationseek.Image = CType(resources.GetObject("BtnRefreshLocationseek.Image"), System.Drawing.Image)
        Me.BtnRefreshLocationseek.Location = New System.Drawing.Point(866, 13)
        Me.BtnRefreshLocationseek.Name = "BtnRefreshLocationseek"
        Me.BtnRefreshLocationseek.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshLocationseek.TabIndex = 163
        Me.BtnRefreshLocationseek.TabStop = False
        Me.BtnRefreshLocationseek.UseVisualStyleBackColor = True
        '
        'LabelLocationSeek
        '
        Me.LabelLocationSeek.AutoSize = True
        Me.LabelLocationSeek.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelLocationSeek.Location = New System.Drawing.Point(478, 19)
        Me.LabelLocationSeek.Name = "LabelLocationSeek"
        Me.LabelLocationSeek.Size = New System.Drawing.Size(44, 13)
        Me.LabelLocationSeek.TabIndex = 162
        Me.LabelLocationSeek.Text = "รหัสคลัง"
        '
        'ComboLocationSeek
        '
        Me.ComboLocationSeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLocationSeek.FormattingEnabled = True
        Me.ComboLocationSeek.Location = New System.Drawing.Point(537, 15)
        Me.ComboLocationSeek.Name = "ComboLocationSeek"
        Me.ComboLocationSeek.Size = New System.Drawing.Size(323, 21)
        Me.ComboLocationSeek.TabIndex = 161
        '
        'BtnCalcStcard
        '
        Me.BtnCalcStcard.Image = CType(resources.GetObject("BtnCalcStcard.Image"), System.Drawing.Image)
        Me.BtnCalcStcard.Location = New System.Drawing.Point(913, 6)
        Me.BtnCalcStcard.Name = "BtnCalcStcard"
        Me.BtnCalcStcard.Size = New System.Drawing.Size(75, 39)
        Me.BtnCalcStcard.TabIndex = 119
        Me.BtnCalcStcard.TabStop = False
        Me.BtnCalcStcard.UseVisualStyleBackColor = True
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = Nothing
        Me.TxtEndday.Location = New System.Drawing.Point(288, 15)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtEndday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtEndday.Size = New System.Drawing.Size(146, 20)
        Me.TxtEndday.TabIndex = 117
        '
        'LbEndday
        '
        Me.LbEndday.AutoSize = True
        Me.LbEndday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndday.Location = New System.Drawing.Point(242, 18)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(40, 13)
        Me.LbEndday.TabIndex = 118
        Me.LbEndday.Text = "ถึงวันที่"
        '
        'TxtBeginday
        '
        Me.TxtBeginday.EditValue = Nothing
        Me.TxtBeginday.Location = New System.Drawing.Point(79, 15)
        Me.TxtBeginday.Name = "TxtBeginday"
        Me.TxtBeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBeginday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtBeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtBeginday.Size = New System.Drawing.Size(146, 20)
        Me.TxtBeginday.TabIndex = 115
        '
        'LbBeginday
        '
        Me.LbBeginday.AutoSize = True
        Me.LbBeginday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginday.Location = New System.Drawing.Point(7, 18)
        Me.LbBeginday.Name = "LbBeginday"
        Me.LbBeginday.Size = New System.Drawing.Size(55, 13)
        Me.LbBeginday.TabIndex = 116
        Me.LbBeginday.Text = "ตั้งแต่วันที่"
        '
        'GridControlStcard
        '
        Me.GridControlStcard.Location = New System.Drawing.Point(10, 51)
        Me.GridControlStcard.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlStcard.MainView = Me.GridViewStcard
        Me.GridControlStcard.Name = "GridControlStcard"
        Me.GridControlStcard.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpInstock, Me.RpIncost, Me.RInsumcost, Me.RpOutstock, Me.RpOutcost, Me.RpOutsumcost})
        Me.GridControlStcard.Size = New System.Drawing.Size(978, 674)
        Me.GridControlStcard.TabIndex = 113
        Me.GridControlStcard.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewStcard})
        '
        'GridViewStcard
        '
        Me.GridViewStcard.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcard.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcard.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcard.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcard.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewStcard.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcard.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewStcard.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcard.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcard.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewStcard.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewStcard.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewStcard.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcard.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcard.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcard.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcard.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewStcard.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcard.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewStcard.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewStcard.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewStcard.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewStcard.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcard.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcard.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcard.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcard.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcard.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewStcard.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcard.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcard.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewStcard.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcard.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcard.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewStcard.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcard.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcard.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcard.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcard.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewStcard.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewStcard.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewStcard.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcard.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcard.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcard.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcard.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewStcard.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcard.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcard.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStcard.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewStcard.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcard.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcard.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewStcard.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcard.Appearance.Row.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.Row.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewStcard.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewStcard.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcard.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewStcard.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewStcard.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStcard.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewStcard.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Locationcode, Me.Days, Me.Times, Me.Srcdoc, Me.Refdoc, Me.Part, Me.Inseries, Me.SNstatus, Me.Instock, Me.Incost, Me.Insumcost, Me.Outseries, Me.Outstock, Me.Outcost, Me.Outsumcost, Me.Usercode})
        Me.GridViewStcard.GridControl = Me.GridControlStcard
        Me.GridViewStcard.Name = "GridViewStcard"
        Me.GridViewStcard.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewStcard.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewStcard.OptionsCustomization.AllowGroup = False
        Me.GridViewStcard.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewStcard.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewStcard.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewStcard.OptionsView.ShowGroupPanel = False
        Me.GridViewStcard.OptionsView.ShowIndicator = False
        Me.GridViewStcard.PaintStyleName = "Office2003"
        '
        'Locationcode
        '
        Me.Locationcode.Caption = "คลัง"
        Me.Locationcode.FieldName = "Locationcode"
        Me.Locationcode.Name = "Locationcode"
        Me.Locationcode.OptionsColumn.AllowEdit = False
        Me.Locationcode.OptionsColumn.AllowFocus = False
        Me.Locationcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Locationcode.OptionsFilter.AllowAutoFilter = False
        Me.Locationcode.OptionsFilter.AllowFilter = False
        Me.Locationcode.Visible = True
        Me.Locationcode.VisibleIndex = 0
        Me.Locationcode.Width = 64
        '
        'Days
        '
        Me.Days.Caption = "วันที่"
        Me.Days.FieldName = "Days"
        Me.Days.Name = "Days"
        Me.Days.OptionsColumn.AllowEdit = False
        Me.Days.OptionsColumn.AllowFocus = False
        Me.Days.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Days.OptionsFilter.AllowAutoFilter = False
        Me.Days.OptionsFilter.AllowFilter = False
        Me.Days.Visible = True
        Me.Days.VisibleIndex = 1
        Me.Days.Width = 78
        '
        'Times
        '
        Me.Times.Caption = "เวลา"
        Me.Times.FieldName = "Times"
        Me.Times.Name = "Times"
        Me.Times.OptionsColumn.AllowEdit = False
        Me.Times.OptionsColumn.AllowFocus = False
        Me.Times.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Times.OptionsFilter.AllowAutoFilter = False
        Me.Times.OptionsFilter.AllowFilter = False
        Me.Times.Visible = True
        Me.Times.VisibleIndex = 2
        Me.Times.Width = 65
        '
        'Srcdoc
        '
        Me.Srcdoc.Caption = "แหล่งที่มา"
        Me.Srcdoc.FieldName = "Srcdoc"
        Me.Srcdoc.Name = "Srcdoc"
        Me.Srcdoc.OptionsColumn.AllowEdit = False
        Me.Srcdoc.OptionsColumn.AllowFocus = False
        Me.Srcdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Srcdoc.OptionsFilter.AllowAutoFilter = False
        Me.Srcdoc.OptionsFilter.AllowFilter = False
        Me.Srcdoc.Width = 59
        '
        'Refdoc
        '
        Me.Refdoc.Caption = "อ้างถึง"
        Me.Refdoc.FieldName = "Refdoc"
        Me.Refdoc.Name = "Refdoc"
        Me.Refdoc.OptionsColumn.AllowEdit = False
        Me.Refdoc.OptionsColumn.AllowFocus = False
        Me.Refdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Refdoc.OptionsFilter.AllowAutoFilter = False
        Me.Refdoc.OptionsFilter.AllowFilter = False
        Me.Refdoc.Visible = True
        Me.Refdoc.VisibleIndex = 4
        '
        'Part
        '
        Me.Part.Caption = "รายการ"
        Me.Part.FieldName = "Part"
        Me.Part.Name = "Part"
        Me.Part.OptionsColumn.AllowEdit = False
        Me.Part.OptionsColumn.AllowFocus = False
        Me.Part.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Part.OptionsFilter.AllowAutoFilter = False
        Me.Part.OptionsFilter.AllowFilter = False
        Me.Part.Visible = True
        Me.Part.VisibleIndex = 3
        Me.Part.Width = 181
        '
        'Inseries
        '
        Me.Inseries.Caption = "In S/N"
        Me.Inseries.FieldName = "Inseries"
        Me.Inseries.Name = "Inseries"
        Me.Inseries.OptionsColumn.AllowEdit = False
        Me.Inseries.OptionsColumn.AllowFocus = False
        Me.Inseries.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Inseries.OptionsFilter.AllowAutoFilter = False
        Me.Inseries.OptionsFilter.AllowFilter = False
        Me.Inseries.Visible = True
        Me.Inseries.VisibleIndex = 5
        Me.Inseries.Width = 88
        '
        'SNstatus
        '
        Me.SNstatus.Caption = "สถานะ"
        Me.SNstatus.FieldName = "SNstatus"
        Me.SNstatus.Name = "SNstatus"
        Me.SNstatus.OptionsColumn.AllowEdit = False
        Me.SNstatus.OptionsColumn.AllowFocus = False
        Me.SNstatus.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.SNstatus.OptionsFilter.AllowAutoFilter = False
        Me.SNstatus.OptionsFilter.AllowFilter = False
        Me.SNstatus.Visible = True
        Me.SNstatus.VisibleIndex = 6
        Me.SNstatus.Width = 49
        '
        'Instock
        '
        Me.Instock.Caption = "จน.รับ"
        Me.Instock.ColumnEdit = Me.RpInstock
        Me.Instock.FieldName = "Instock"
        Me.Instock.Name = "Instock"
        Me.Instock.OptionsColumn.AllowEdit = False
        Me.Instock.OptionsColumn.AllowFocus = False
        Me.Instock.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Instock.OptionsFilter.AllowAutoFilter = False
        Me.Instock.OptionsFilter.AllowFilter = False
        Me.Instock.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Instock.Visible = True
        Me.Instock.VisibleIndex = 7
        Me.Instock.Width = 57
        '
        'RpInstock
        '
        Me.RpInstock.AutoHeight = False
        Me.RpInstock.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpInstock.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpInstock.DisplayFormat.FormatString = "n2"
        Me.RpInstock.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpInstock.EditFormat.FormatString = "n2"
        Me.RpInstock.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpInstock.Name = "RpInstock"
        '
        'Incost
        '
        Me.Incost.Caption = "ทุนรับเข้า/@"
        Me.Incost.ColumnEdit = Me.RpIncost
        Me.Incost.FieldName = "Incost"
        Me.Incost.Name = "Incost"
        Me.Incost.OptionsColumn.AllowEdit = False
        Me.Incost.OptionsColumn.AllowFocus = False
        Me.Incost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Incost.OptionsFilter.AllowAutoFilter = False
        Me.Incost.OptionsFilter.AllowFilter = False
        Me.Incost.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        '
        'RpIncost
        '
        Me.RpIncost.AutoHeight = False
        Me.RpIncost.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpIncost.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpIncost.DisplayFormat.FormatString = "n2"
        Me.RpIncost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpIncost.EditFormat.FormatString = "n2"
        Me.RpIncost.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpIncost.Mask.EditMask = "n2"
        Me.RpIncost.Name = "RpIncost"
        '
        'Insumcost
        '
        Me.Insumcost.Caption = "รวมทุนเข้า"
        Me.Insumcost.ColumnEdit = Me.RInsumcost
        Me.Insumcost.FieldName = "Insumcost"
        Me.Insumcost.Name = "Insumcost"
        Me.Insumcost.OptionsColumn.AllowEdit = False
        Me.Insumcost.OptionsColumn.AllowFocus = False
        Me.Insumcost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Insumcost.OptionsFilter.AllowAutoFilter = False
        Me.Insumcost.OptionsFilter.AllowFilter = False
        Me.Insumcost.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Insumcost.Visible = True
        Me.Insumcost.VisibleIndex = 8
        '
        'RInsumcost
        '
        Me.RInsumcost.AutoHeight = False
        Me.RInsumcost.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RInsumcost.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RInsumcost.DisplayFormat.FormatString = "n2"
        Me.RInsumcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RInsumcost.EditFormat.FormatString = "n2"
        Me.RInsumcost.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RInsumcost.Mask.EditMask = "n2"
        Me.RInsumcost.Name = "RInsumcost"
        '
        'Outseries
        '
        Me.Outseries.Caption = "Out S/N"
        Me.Outseries.FieldName = "Outseries"
        Me.Outseries.Name = "Outseries"
        Me.Outseries.OptionsColumn.AllowEdit = False
        Me.Outseries.OptionsColumn.AllowFocus = False
        Me.Outseries.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Outseries.OptionsFilter.AllowAutoFilter = False
        Me.Outseries.OptionsFilter.AllowFilter = False
        Me.Outseries.Visible = True
        Me.Outseries.VisibleIndex = 9
        Me.Outseries.Width = 88
        '
        'Outstock
        '
        Me.Outstock.Caption = "จน.ตัด"
        Me.Outstock.ColumnEdit = Me.RpOutstock
        Me.Outstock.DisplayFormat.FormatString = "n2"
        Me.Outstock.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Outstock.FieldName = "Outstock"
        Me.Outstock.Name = "Outstock"
        Me.Outstock.OptionsColumn.AllowEdit = False
        Me.Outstock.OptionsColumn.AllowFocus = False
        Me.Outstock.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Outstock.OptionsFilter.AllowAutoFilter = False
        Me.Outstock.OptionsFilter.AllowFilter = False
        Me.Outstock.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Outstock.Visible = True
        Me.Outstock.VisibleIndex = 10
        Me.Outstock.Width = 55
        '
        'RpOutstock
        '
        Me.RpOutstock.AutoHeight = False
        Me.RpOutstock.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpOutstock.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpOutstock.DisplayFormat.FormatString = "n2"
        Me.RpOutstock.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOutstock.EditFormat.FormatString = "n2"
        Me.RpOutstock.Mask.EditMask = "n2"
        Me.RpOutstock.Name = "RpOutstock"
        '
        'Outcost
        '
        Me.Outcost.Caption = "ทุนออก/@"
        Me.Outcost.ColumnEdit = Me.RpOutcost
        Me.Outcost.DisplayFormat.FormatString = "n2"
        Me.Outcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Outcost.FieldName = "Outcost"
        Me.Outcost.Name = "Outcost"
        Me.Outcost.OptionsColumn.AllowEdit = False
        Me.Outcost.OptionsColumn.AllowFocus = False
        Me.Outcost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Outcost.OptionsFilter.AllowAutoFilter = False
        Me.Outcost.OptionsFilter.AllowFilter = False
        Me.Outcost.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Outcost.Width = 66
        '
        'RpOutcost
        '
        Me.RpOutcost.AutoHeight = False
        Me.RpOutcost.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpOutcost.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpOutcost.DisplayFormat.FormatString = "n2"
        Me.RpOutcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOutcost.EditFormat.FormatString = "n2"
        Me.RpOutcost.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOutcost.Mask.EditMask = "n2"
        Me.RpOutcost.Name = "RpOutcost"
        '
        'Outsumcost
        '
        Me.Outsumcost.Caption = "รวมทุนออก"
        Me.Outsumcost.ColumnEdit = Me.RpOutsumcost
        Me.Outsumcost.DisplayFormat.FormatString = "n2"
        Me.Outsumcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Outsumcost.FieldName = "Outsumcost"
        Me.Outsumcost.Name = "Outsumcost"
        Me.Outsumcost.OptionsColumn.AllowEdit = False
        Me.Outsumcost.OptionsColumn.AllowFocus = False
        Me.Outsumcost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Outsumcost.OptionsFilter.AllowAutoFilter = False
        Me.Outsumcost.OptionsFilter.AllowFilter = False
        Me.Outsumcost.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Outsumcost.Visible = True
        Me.Outsumcost.VisibleIndex = 11
        Me.Outsumcost.Width = 83
        '
        'RpOutsumcost
        '
        Me.RpOutsumcost.AutoHeight = False
        Me.RpOutsumcost.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpOutsumcost.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpOutsumcost.DisplayFormat.FormatString = "n2"
        Me.RpOutsumcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOutsumcost.EditFormat.FormatString = "n2"
        Me.RpOutsumcost.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOutsumcost.Mask.EditMask = "n2"
        Me.RpOutsumcost.Name = "RpOutsumcost"
        '
        'Usercode
        '
        Me.Usercode.Caption = "รหัสผู้ทำรายการ"
        Me.Usercode.FieldName = "Usercode"
        Me.Usercode.Name = "Usercode"
        '
        'LbStremainsumcost
        '
        Me.LbStremainsumcost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbStremainsumcost.AutoSize = True
        Me.LbStremainsumcost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStremainsumcost.Location = New System.Drawing.Point(192, 740)
        Me.LbStremainsumcost.Name = "LbStremainsumcost"
        Me.LbStremainsumcost.Size = New System.Drawing.Size(63, 13)
        Me.LbStremainsumcost.TabIndex = 90
        Me.LbStremainsumcost.Text = "ต้นทุนยกมา"
        '
        'LbStremainsumcostdata
        '
        Me.LbStremainsumcostdata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbStremainsumcostdata.AutoSize = True
        Me.LbStremainsumcostdata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStremainsumcostdata.ForeColor = System.Drawing.Color.Green
        Me.LbStremainsumcostdata.Location = New System.Drawing.Point(292, 740)
        Me.LbStremainsumcostdata.Name = "LbStremainsumcostdata"
        Me.LbStremainsumcostdata.Size = New System.Drawing.Size(35, 13)
        Me.LbStremainsumcostdata.TabIndex = 89
        Me.LbStremainsumcostdata.Text = "XXXX"
        '
        'LbTotaloutstockdata
        '
        Me.LbTotaloutstockdata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbTotaloutstockdata.AutoSize = True
        Me.LbTotaloutstockdata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaloutstockdata.ForeColor = System.Drawing.Color.Green
        Me.LbTotaloutstockdata.Location = New System.Drawing.Point(475, 763)
        Me.LbTotaloutstockdata.Name = "LbTotaloutstockdata"
        Me.LbTotaloutstockdata.Size = New System.Drawing.Size(35, 13)
        Me.LbTotaloutstockdata.TabIndex = 88
        Me.LbTotaloutstockdata.Text = "XXXX"
        '
        'LbTotaloutstock
        '
        Me.LbTotaloutstock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbTotaloutstock.AutoSize = True
        Me.LbTotaloutstock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaloutstock.Location = New System.Drawing.Point(375, 763)
        Me.LbTotaloutstock.Name = "LbTotaloutstock"
        Me.LbTotaloutstock.Size = New System.Drawing.Size(66, 13)
        Me.LbTotaloutstock.TabIndex = 87
        Me.LbTotaloutstock.Text = "ตัดออกครั้งนี้"
        '
        'LbTotalinstockdata
        '
        Me.LbTotalinstockdata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbTotalinstockdata.AutoSize = True
        Me.LbTotalinstockdata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalinstockdata.ForeColor = System.Drawing.Color.Green
        Me.LbTotalinstockdata.Location = New System.Drawing.Point(292, 763)
        Me.LbTotalinstockdata.Name = "LbTotalinstockdata"
        Me.LbTotalinstockdata.Size = New System.Drawing.Size(35, 13)
        Me.LbTotalinstockdata.TabIndex = 86
        Me.LbTotalinstockdata.Text = "XXXX"
        '
        'LbTotalinstock
        '
        Me.LbTotalinstock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbTotalinstock.AutoSize = True
        Me.LbTotalinstock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalinstock.Location = New System.Drawing.Point(192, 763)
        Me.LbTotalinstock.Name = "LbTotalinstock"
        Me.LbTotalinstock.Size = New System.Drawing.Size(62, 13)
        Me.LbTotalinstock.TabIndex = 85
        Me.LbTotalinstock.Text = "รับเข้าครั้งนี้"
        '
        'LbStremain
        '
        Me.LbStremain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbStremain.AutoSize = True
        Me.LbStremain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStremain.Location = New System.Drawing.Point(7, 740)
        Me.LbStremain.Name = "LbStremain"
        Me.LbStremain.Size = New System.Drawing.Size(86, 13)
        Me.LbStremain.TabIndex = 69
        Me.LbStremain.Text = "ยอดยกมาต้นงวด"
        '
        'LbTotalalldata
        '
        Me.LbTotalalldata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbTotalalldata.AutoSize = True
        Me.LbTotalalldata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalalldata.ForeColor = System.Drawing.Color.Green
        Me.LbTotalalldata.Location = New System.Drawing.Point(874, 763)
        Me.LbTotalalldata.Name = "LbTotalalldata"
        Me.LbTotalalldata.Size = New System.Drawing.Size(35, 13)
        Me.LbTotalalldata.TabIndex = 84
        Me.LbTotalalldata.Text = "XXXX"
        '
        'LbStremaindata
        '
        Me.LbStremaindata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbStremaindata.AutoSize = True
        Me.LbStremaindata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStremaindata.ForeColor = System.Drawing.Color.Green
        Me.LbStremaindata.Location = New System.Drawing.Point(112, 740)
        Me.LbStremaindata.Name = "LbStremaindata"
        Me.LbStremaindata.Size = New System.Drawing.Size(35, 13)
        Me.LbStremaindata.TabIndex = 70
        Me.LbStremaindata.Text = "XXXX"
        '
        'LbTotalall
        '
        Me.LbTotalall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbTotalall.AutoSize = True
        Me.LbTotalall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalall.Location = New System.Drawing.Point(778, 763)
        Me.LbTotalall.Name = "LbTotalall"
        Me.LbTotalall.Size = New System.Drawing.Size(67, 13)
        Me.LbTotalall.TabIndex = 83
        Me.LbTotalall.Text = "รวมทุนทั้งสิ้น"
        '
        'LbStdayprocess
        '
        Me.LbStdayprocess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbStdayprocess.AutoSize = True
        Me.LbStdayprocess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStdayprocess.Location = New System.Drawing.Point(375, 740)
        Me.LbStdayprocess.Name = "LbStdayprocess"
        Me.LbStdayprocess.Size = New System.Drawing.Size(40, 13)
        Me.LbStdayprocess.TabIndex = 71
        Me.LbStdayprocess.Text = "ณ วันที่"
        '
        'LbStcostbyunitdata
        '
        Me.LbStcostbyunitdata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbStcostbyunitdata.AutoSize = True
        Me.LbStcostbyunitdata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcostbyunitdata.ForeColor = System.Drawing.Color.Green
        Me.LbStcostbyunitdata.Location = New System.Drawing.Point(874, 740)
        Me.LbStcostbyunitdata.Name = "LbStcostbyunitdata"
        Me.LbStcostbyunitdata.Size = New System.Drawing.Size(35, 13)
        Me.LbStcostbyunitdata.TabIndex = 82
        Me.LbStcostbyunitdata.Text = "XXXX"
        '
        'LbTotalremain
        '
        Me.LbTotalremain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbTotalremain.AutoSize = True
        Me.LbTotalremain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalremain.Location = New System.Drawing.Point(562, 763)
        Me.LbTotalremain.Name = "LbTotalremain"
        Me.LbTotalremain.Size = New System.Drawing.Size(76, 13)
        Me.LbTotalremain.TabIndex = 75
        Me.LbTotalremain.Text = "คงเหลือทั้งหมด"
        '
        'LbStdayprocessdata
        '
        Me.LbStdayprocessdata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbStdayprocessdata.AutoSize = True
        Me.LbStdayprocessdata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStdayprocessdata.ForeColor = System.Drawing.Color.Green
        Me.LbStdayprocessdata.Location = New System.Drawing.Point(475, 740)
        Me.LbStdayprocessdata.Name = "LbStdayprocessdata"
        Me.LbStdayprocessdata.Size = New System.Drawing.Size(35, 13)
        Me.LbStdayprocessdata.TabIndex = 72
        Me.LbStdayprocessdata.Text = "XXXX"
        '
        'LbRemaindata
        '
        Me.LbRemaindata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbRemaindata.AutoSize = True
        Me.LbRemaindata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRemaindata.ForeColor = System.Drawing.Color.Green
        Me.LbRemaindata.Location = New System.Drawing.Point(676, 740)
        Me.LbRemaindata.Name = "LbRemaindata"
        Me.LbRemaindata.Size = New System.Drawing.Size(35, 13)
        Me.LbRemaindata.TabIndex = 74
        Me.LbRemaindata.Text = "XXXX"
        '
        'LbStcostbyunit
        '
        Me.LbStcostbyunit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbStcostbyunit.AutoSize = True
        Me.LbStcostbyunit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcostbyunit.Location = New System.Drawing.Point(778, 740)
        Me.LbStcostbyunit.Name = "LbStcostbyunit"
        Me.LbStcostbyunit.Size = New System.Drawing.Size(53, 13)
        Me.LbStcostbyunit.TabIndex = 81
        Me.LbStcostbyunit.Text = "ต้นทุน/@"
        '
        'LbTotalremaindata
        '
        Me.LbTotalremaindata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbTotalremaindata.AutoSize = True
        Me.LbTotalremaindata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalremaindata.ForeColor = System.Drawing.Color.Green
        Me.LbTotalremaindata.Location = New System.Drawing.Point(676, 763)
        Me.LbTotalremaindata.Name = "LbTotalremaindata"
        Me.LbTotalremaindata.Size = New System.Drawing.Size(35, 13)
        Me.LbTotalremaindata.TabIndex = 76
        Me.LbTotalremaindata.Text = "XXXX"
        '
        'LbRemain
        '
        Me.LbRemain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbRemain.AutoSize = True
        Me.LbRemain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRemain.Location = New System.Drawing.Point(562, 740)
        Me.LbRemain.Name = "LbRemain"
        Me.LbRemain.Size = New System.Drawing.Size(79, 13)
        Me.LbRemain.TabIndex = 73
        Me.LbRemain.Text = "ยอดยกมาครั้งนี้"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.BtnOpenlinkfile)
        Me.TabPage3.Controls.Add(Me.GridControlStdoclink)
        Me.TabPage3.Controls.Add(Me.BtnDeleteitemStdoclink)
        Me.TabPage3.Controls.Add(Me.BtnAditemStdoclink)
        Me.TabPage3.ImageIndex = 2
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(996, 783)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "  เอกสารแนบสำหรับสินค้า"
        '
        'BtnOpenlinkfile
        '
        Me.BtnOpenlinkfile.Image = CType(resources.GetObject("BtnOpenlinkfile.Image"), System.Drawing.Image)
        Me.BtnOpenlinkfile.Location = New System.Drawing.Point(913, 6)
        Me.BtnOpenlinkfile.Name = "BtnOpenlinkfile"
        Me.BtnOpenlinkfile.Size = New System.Drawing.Size(75, 42)
        Me.BtnOpenlinkfile.TabIndex = 120
        Me.BtnOpenlinkfile.TabStop = False
        Me.BtnOpenlinkfile.UseVisualStyleBackColor = True
        '
        'GridControlStdoclink
        '
        Me.GridControlStdoclink.Location = New System.Drawing.Point(6, 54)
        Me.GridControlStdoclink.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlStdoclink.MainView = Me.GridViewStdoclink
        Me.GridControlStdoclink.Name = "GridControlStdoclink"
        Me.GridControlStdoclink.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit1, Me.RepositoryItemCalcEdit2, Me.RepositoryItemCalcEdit3, Me.RepositoryItemCalcEdit4, Me.RepositoryItemCalcEdit5, Me.RepositoryItemCalcEdit6, Me.RpStdoclinlpath})
        Me.GridControlStdoclink.Size = New System.Drawing.Size(980, 694)
        Me.GridControlStdoclink.TabIndex = 114
        Me.GridControlStdoclink.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewStdoclink})
        '
        'GridViewStdoclink
        '
        Me.GridViewStdoclink.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStdoclink.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStdoclink.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStdoclink.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStdoclink.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewStdoclink.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStdoclink.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewStdoclink.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStdoclink.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStdoclink.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewStdoclink.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewStdoclink.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewStdoclink.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStdoclink.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStdoclink.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStdoclink.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStdoclink.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewStdoclink.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStdoclink.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewStdoclink.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewStdoclink.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewStdoclink.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewStdoclink.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStdoclink.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStdoclink.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStdoclink.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStdoclink.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStdoclink.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewStdoclink.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStdoclink.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStdoclink.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewStdoclink.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStdoclink.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStdoclink.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewStdoclink.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStdoclink.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStdoclink.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStdoclink.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStdoclink.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewStdoclink.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewStdoclink.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewStdoclink.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStdoclink.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStdoclink.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStdoclink.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStdoclink.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewStdoclink.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStdoclink.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStdoclink.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStdoclink.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewStdoclink.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStdoclink.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStdoclink.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewStdoclink.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewStdoclink.Appearance.Row.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.Row.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewStdoclink.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewStdoclink.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStdoclink.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewStdoclink.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewStdoclink.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStdoclink.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewStdoclink.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stdoclinkitem, Me.Stdoclinkday, Me.Stdoclinkdes, Me.Stdoclinkpath})
        Me.GridViewStdoclink.GridControl = Me.GridControlStdoclink
        Me.GridViewStdoclink.Name = "GridViewStdoclink"
        Me.GridViewStdoclink.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewStdoclink.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewStdoclink.OptionsCustomization.AllowGroup = False
        Me.GridViewStdoclink.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewStdoclink.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewStdoclink.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewStdoclink.OptionsView.ShowGroupPanel = False
        Me.GridViewStdoclink.OptionsView.ShowIndicator = False
        Me.GridViewStdoclink.PaintStyleName = "Office2003"
        '
        'Stdoclinkitem
        '
        Me.Stdoclinkitem.Caption = "No."
        Me.Stdoclinkitem.FieldName = "Stdoclinkitem"
        Me.Stdoclinkitem.Name = "Stdoclinkitem"
        Me.Stdoclinkitem.OptionsColumn.AllowEdit = False
        Me.Stdoclinkitem.OptionsColumn.AllowFocus = False
        Me.Stdoclinkitem.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stdoclinkitem.OptionsFilter.AllowAutoFilter = False
        Me.Stdoclinkitem.OptionsFilter.AllowFilter = False
        Me.Stdoclinkitem.Width = 38
        '
        'Stdoclinkday
        '
        Me.Stdoclinkday.Caption = "วันที่"
        Me.Stdoclinkday.FieldName = "Stdoclinkday"
        Me.Stdoclinkday.Name = "Stdoclinkday"
        Me.Stdoclinkday.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stdoclinkday.OptionsFilter.AllowAutoFilter = False
        Me.Stdoclinkday.OptionsFilter.AllowFilter = False
        Me.Stdoclinkday.Visible = True
        Me.Stdoclinkday.VisibleIndex = 0
        Me.Stdoclinkday.Width = 98
        '
        'Stdoclinkdes
        '
        Me.Stdoclinkdes.Caption = "รายละเอียดเอกสาร"
        Me.Stdoclinkdes.FieldName = "Stdoclinkdes"
        Me.Stdoclinkdes.Name = "Stdoclinkdes"
        Me.Stdoclinkdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stdoclinkdes.OptionsFilter.AllowAutoFilter = False
        Me.Stdoclinkdes.OptionsFilter.AllowFilter = False
        Me.Stdoclinkdes.Visible = True
        Me.Stdoclinkdes.VisibleIndex = 1
        Me.Stdoclinkdes.Width = 352
        '
        'Stdoclinkpath
        '
        Me.Stdoclinkpath.Caption = "ที่เก็บแฟ้ม"
        Me.Stdoclinkpath.ColumnEdit = Me.RpStdoclinlpath
        Me.Stdoclinkpath.FieldName = "Stdoclinkpath"
        Me.Stdoclinkpath.Name = "Stdoclinkpath"
        Me.Stdoclinkpath.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stdoclinkpath.OptionsFilter.AllowAutoFilter = False
        Me.Stdoclinkpath.OptionsFilter.AllowFilter = False
        Me.Stdoclinkpath.Visible = True
        Me.Stdoclinkpath.VisibleIndex = 2
        Me.Stdoclinkpath.Width = 437
        '
        'RpStdoclinlpath
        '
        Me.RpStdoclinlpath.AutoHeight = False
        Me.RpStdoclinlpath.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpStdoclinlpath.Name = "RpStdoclinlpath"
        '
        'RepositoryItemCalcEdit1
        '
        Me.RepositoryItemCalcEdit1.AutoHeight = False
        Me.RepositoryItemCalcEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit1.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit1.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit1.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
        '
        'RepositoryItemCalcEdit2
        '
        Me.RepositoryItemCalcEdit2.AutoHeight = False
        Me.RepositoryItemCalcEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit2.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit2.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit2.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit2.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit2.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        '
        'RepositoryItemCalcEdit3
        '
        Me.RepositoryItemCalcEdit3.AutoHeight = False
        Me.RepositoryItemCalcEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit3.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit3.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit3.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit3.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit3.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit3.Name = "RepositoryItemCalcEdit3"
        '
        'RepositoryItemCalcEdit4
        '
        Me.RepositoryItemCalcEdit4.AutoHeight = False
        Me.RepositoryItemCalcEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit4.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit4.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit4.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit4.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit4.Name = "RepositoryItemCalcEdit4"
        '
        'RepositoryItemCalcEdit5
        '
        Me.RepositoryItemCalcEdit5.AutoHeight = False
        Me.RepositoryItemCalcEdit5.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit5.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit5.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit5.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit5.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit5.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit5.Name = "RepositoryItemCalcEdit5"
        '
        'RepositoryItemCalcEdit6
        '
        Me.RepositoryItemCalcEdit6.AutoHeight = False
        Me.RepositoryItemCalcEdit6.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit6.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit6.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit6.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit6.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit6.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit6.Name = "RepositoryItemCalcEdit6"
        '
        'BtnDeleteitemStdoclink
        '
        Me.BtnDeleteitemStdoclink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDeleteitemStdoclink.ForeColor = System.Drawing.Color.Red
        Me.BtnDeleteitemStdoclink.Location = New System.Drawing.Point(39, 754)
        Me.BtnDeleteitemStdoclink.Name = "BtnDeleteitemStdoclink"
        Me.BtnDeleteitemStdoclink.Size = New System.Drawing.Size(27, 23)
        Me.BtnDeleteitemStdoclink.TabIndex = 140
        Me.BtnDeleteitemStdoclink.TabStop = False
        Me.BtnDeleteitemStdoclink.Text = "-"
        Me.BtnDeleteitemStdoclink.UseVisualStyleBackColor = True
        '
        'BtnAditemStdoclink
        '
        Me.BtnAditemStdoclink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAditemStdoclink.ForeColor = System.Drawing.Color.Blue
        Me.BtnAditemStdoclink.Location = New System.Drawing.Point(6, 754)
        Me.BtnAditemStdoclink.Name = "BtnAditemStdoclink"
        Me.BtnAditemStdoclink.Size = New System.Drawing.Size(27, 23)
        Me.BtnAditemStdoclink.TabIndex = 139
        Me.BtnAditemStdoclink.TabStop = False
        Me.BtnAditemStdoclink.Text = "+"
        Me.BtnAditemStdoclink.UseVisualStyleBackColor = True
        '
        'TabControlFHD
        '
        Me.TabControlFHD.Controls.Add(Me.TabPage4)
        Me.TabControlFHD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlFHD.ImageList = Me.ImageList
        Me.TabControlFHD.Location = New System.Drawing.Point(1004, 31)
        Me.TabControlFHD.Name = "TabControlFHD"
        Me.TabControlFHD.SelectedIndex = 0
        Me.TabControlFHD.Size = New System.Drawing.Size(735, 810)
        Me.TabControlFHD.TabIndex = 6
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekstcode)
        Me.TabPage4.Controls.Add(Me.TxtSeekstcode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekstcode)
        Me.TabPage4.ImageIndex = 3
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(727, 783)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "ค้นหาข้อมูล"
        '
        'BtnCleartext
        '
        Me.BtnCleartext.Image = CType(resources.GetObject("BtnCleartext.Image"), System.Drawing.Image)
        Me.BtnCleartext.Location = New System.Drawing.Point(613, 12)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 127
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
        '
        'LbSeektopic
        '
        Me.LbSeektopic.AutoSize = True
        Me.LbSeektopic.Location = New System.Drawing.Point(7, 17)
        Me.LbSeektopic.Name = "LbSeektopic"
        Me.LbSeektopic.Size = New System.Drawing.Size(131, 13)
        Me.LbSeektopic.TabIndex = 117
        Me.LbSeektopic.Text = "รายละเอียดที่ต้องการค้นหา"
        '
        'BtnSeekstcode
        '
        Me.BtnSeekstcode.Image = CType(resources.GetObject("BtnSeekstcode.Image"), System.Drawing.Image)
        Me.BtnSeekstcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekstcode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekstcode.Name = "BtnSeekstcode"
        Me.BtnSeekstcode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekstcode.TabIndex = 116
        Me.BtnSeekstcode.Text = "ค้น (F7)"
        Me.BtnSeekstcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekstcode.UseVisualStyleBackColor = True
        '
        'TxtSeekstcode
        '
        Me.TxtSeekstcode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekstcode.MaxLength = 200
        Me.TxtSeekstcode.Name = "TxtSeekstcode"
        Me.TxtSeekstcode.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekstcode.TabIndex = 115
        '
        'GridControlSeekstcode
        '
        Me.GridControlSeekstcode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekstcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekstcode.MainView = Me.GridViewSeekstcode
        Me.GridControlSeekstcode.Name = "GridControlSeekstcode"
        Me.GridControlSeekstcode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit19, Me.RepositoryItemCalcEdit20, Me.RepositoryItemCalcEdit21, Me.RepositoryItemCalcEdit22, Me.RepositoryItemCalcEdit23, Me.RepositoryItemCalcEdit24, Me.RepositoryItemButtonEdit1})
        Me.GridControlSeekstcode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekstcode.TabIndex = 114
        Me.GridControlSeekstcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekstcode})
        '
        'GridViewSeekstcode
        '
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekstcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekstcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekstcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekstcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stcode, Me.Stdes})
        Me.GridViewSeekstcode.GridControl = Me.GridControlSeekstcode
        Me.GridViewSeekstcode.Name = "GridViewSeekstcode"
        Me.GridViewSeekstcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekstcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekstcode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekstcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekstcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekstcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekstcode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekstcode.OptionsView.ShowIndicator = False
        Me.GridViewSeekstcode.PaintStyleName = "Office2003"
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
        Me.Stcode.Width = 140
        '
        'Stdes
        '
        Me.Stdes.Caption = "รายละเอียด"
        Me.Stdes.FieldName = "Stdes"
        Me.Stdes.Name = "Stdes"
        Me.Stdes.OptionsColumn.AllowEdit = False
        Me.Stdes.OptionsColumn.AllowFocus = False
        Me.Stdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stdes.OptionsFilter.AllowAutoFilter = False
        Me.Stdes.OptionsFilter.AllowFilter = False
        Me.Stdes.Visible = True
        Me.Stdes.VisibleIndex = 1
        Me.Stdes.Width = 564
        '
        'RepositoryItemCalcEdit19
        '
        Me.RepositoryItemCalcEdit19.AutoHeight = False
        Me.RepositoryItemCalcEdit19.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit19.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit19.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit19.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit19.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit19.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit19.Name = "RepositoryItemCalcEdit19"
        '
        'RepositoryItemCalcEdit20
        '
        Me.RepositoryItemCalcEdit20.AutoHeight = False
        Me.RepositoryItemCalcEdit20.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit20.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit20.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit20.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit20.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit20.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit20.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit20.Name = "RepositoryItemCalcEdit20"
        '
        'RepositoryItemCalcEdit21
        '
        Me.RepositoryItemCalcEdit21.AutoHeight = False
        Me.RepositoryItemCalcEdit21.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit21.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit21.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit21.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit21.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit21.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit21.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit21.Name = "RepositoryItemCalcEdit21"
        '
        'RepositoryItemCalcEdit22
        '
        Me.RepositoryItemCalcEdit22.AutoHeight = False
        Me.RepositoryItemCalcEdit22.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit22.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit22.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit22.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit22.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit22.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit22.Name = "RepositoryItemCalcEdit22"
        '
        'RepositoryItemCalcEdit23
        '
        Me.RepositoryItemCalcEdit23.AutoHeight = False
        Me.RepositoryItemCalcEdit23.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit23.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit23.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit23.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit23.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit23.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit23.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit23.Name = "RepositoryItemCalcEdit23"
        '
        'RepositoryItemCalcEdit24
        '
        Me.RepositoryItemCalcEdit24.AutoHeight = False
        Me.RepositoryItemCalcEdit24.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit24.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RepositoryItemCalcEdit24.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit24.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit24.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit24.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit24.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit24.Name = "RepositoryItemCalcEdit24"
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'Frm_stcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1739, 841)
        Me.Controls.Add(Me.TabControlFHD)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_stcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสสินค้า"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtStdcost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtExpdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMinquan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMaxquan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMacut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlStcard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewStcard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpInstock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpIncost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RInsumcost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpOutstock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpOutcost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpOutsumcost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.GridControlStdoclink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewStdoclink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpStdoclinlpath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekstcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekstcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
