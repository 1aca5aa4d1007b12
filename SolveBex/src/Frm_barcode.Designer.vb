Partial Class Frm_barcode
    Inherits System.Windows.Forms.Form

    'หมายเหตุ: กระบวนการต่อไปนี้จำเป็นต้องใช้โดย Windows Form Designer
    'สามารถใช้ Windows Form Designer แก้ไขได้
    'อย่าพยายามแก้ไขด้วย code editor
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_barcode))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnRemoveItemAll = New System.Windows.Forms.Button()
        Me.TxtBarcodeend = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtBarcodebegin = New DevExpress.XtraEditors.CalcEdit()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Barcodeitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpBarcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Stdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Pricetype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpComboPricetype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Usecount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpUsecount = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpQuan = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Price = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpPrice = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpSN = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpReduceitemmoney = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpLocationcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpCost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.TxtQuan = New DevExpress.XtraEditors.CalcEdit()
        Me.LbQuan = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.TxtBarcodedes = New System.Windows.Forms.TextBox()
        Me.LbBarcodedes = New System.Windows.Forms.Label()
        Me.BtnGenbarcode = New System.Windows.Forms.Button()
        Me.LbBarcodeend = New System.Windows.Forms.Label()
        Me.LbPricetype = New System.Windows.Forms.Label()
        Me.ComboPricetype = New System.Windows.Forms.ComboBox()
        Me.CheckBoxShowprice = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.LbBarcodebegin = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekstcode = New System.Windows.Forms.Button()
        Me.TxtSeekstcode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekstcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekstcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stcodeseek = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Barcodeitemseek = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdesseek = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtBarcodeend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBarcodebegin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpComboPricetype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpUsecount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpLocationcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtQuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekstcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekstcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(Resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(Resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripClear, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1739, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'ToolStripPrint
        '
        Me.ToolStripPrint.Image = CType(Resources.GetObject("ToolStripPrint.Image"), System.Drawing.Image)
        Me.ToolStripPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripPrint.Name = "ToolStripPrint"
        Me.ToolStripPrint.Size = New System.Drawing.Size(84, 28)
        Me.ToolStripPrint.Text = "พิมพ์ (F5) "
        Me.ToolStripPrint.ToolTipText = "พิมพ์ข้อมูล"
        '
        'ToolStripDesign
        '
        Me.ToolStripDesign.Image = CType(Resources.GetObject("ToolStripDesign.Image"), System.Drawing.Image)
        Me.ToolStripDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDesign.Name = "ToolStripDesign"
        Me.ToolStripDesign.Size = New System.Drawing.Size(97, 28)
        Me.ToolStripDesign.Text = "ออกแบบ (F6)"
        Me.ToolStripDesign.ToolTipText = "ออกแบบรายงาน"
        '
        'ToolStripClear
        '
        Me.ToolStripClear.Image = CType(Resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)  "
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.ImeMode = System.Windows.Forms.ImeMode.NoControl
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
        Me.TabPage1.Controls.Add(Me.BtnRemoveItemAll)
        Me.TabPage1.Controls.Add(Me.TxtBarcodeend)
        Me.TabPage1.Controls.Add(Me.TxtBarcodebegin)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtQuan)
        Me.TabPage1.Controls.Add(Me.LbQuan)
        Me.TabPage1.Controls.Add(Me.ProgressBar)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.TxtBarcodedes)
        Me.TabPage1.Controls.Add(Me.LbBarcodedes)
        Me.TabPage1.Controls.Add(Me.BtnGenbarcode)
        Me.TabPage1.Controls.Add(Me.LbBarcodeend)
        Me.TabPage1.Controls.Add(Me.LbPricetype)
        Me.TabPage1.Controls.Add(Me.ComboPricetype)
        Me.TabPage1.Controls.Add(Me.CheckBoxShowprice)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.LbBarcodebegin)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "รายละเอียดการพิมพ์"
        '
        'BtnRemoveItemAll
        '
        Me.BtnRemoveItemAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItemAll.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItemAll.Location = New System.Drawing.Point(76, 737)
        Me.BtnRemoveItemAll.Name = "BtnRemoveItemAll"
        Me.BtnRemoveItemAll.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItemAll.TabIndex = 12
        Me.BtnRemoveItemAll.TabStop = False
        Me.BtnRemoveItemAll.Text = "x"
        Me.BtnRemoveItemAll.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRemoveItemAll.UseVisualStyleBackColor = True
        '
        'TxtBarcodeend
        '
        Me.TxtBarcodeend.Location = New System.Drawing.Point(691, 69)
        Me.TxtBarcodeend.Name = "TxtBarcodeend"
        Me.TxtBarcodeend.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBarcodeend.Properties.DisplayFormat.FormatString = "n0"
        Me.TxtBarcodeend.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtBarcodeend.Properties.EditFormat.FormatString = "n0"
        Me.TxtBarcodeend.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtBarcodeend.Properties.Mask.EditMask = "n0"
        Me.TxtBarcodeend.Size = New System.Drawing.Size(157, 20)
        Me.TxtBarcodeend.TabIndex = 7
        '
        'TxtBarcodebegin
        '
        Me.TxtBarcodebegin.Location = New System.Drawing.Point(691, 43)
        Me.TxtBarcodebegin.Name = "TxtBarcodebegin"
        Me.TxtBarcodebegin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBarcodebegin.Properties.DisplayFormat.FormatString = "n0"
        Me.TxtBarcodebegin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtBarcodebegin.Properties.EditFormat.FormatString = "n0"
        Me.TxtBarcodebegin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtBarcodebegin.Properties.Mask.EditMask = "n0"
        Me.TxtBarcodebegin.Size = New System.Drawing.Size(157, 20)
        Me.TxtBarcodebegin.TabIndex = 6
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 104)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpBarcode, Me.RpSN, Me.RpReduceitemmoney, Me.RpLocationcode, Me.RpUsecount, Me.RpQuan, Me.RpCost, Me.RpAmount, Me.RpPrice, Me.RpComboPricetype})
        Me.GridControl.Size = New System.Drawing.Size(980, 627)
        Me.GridControl.TabIndex = 9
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Stcode, Me.Barcodeitem, Me.Stdes, Me.Stitem, Me.Pricetype, Me.Usecount, Me.Quan, Me.Price})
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
        'Item
        '
        Me.Item.Caption = "No."
        Me.Item.FieldName = "Item"
        Me.Item.Name = "Item"
        Me.Item.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Item.OptionsFilter.AllowAutoFilter = False
        Me.Item.OptionsFilter.AllowFilter = False
        '
        'Stcode
        '
        Me.Stcode.Caption = "รหัสสินค้า"
        Me.Stcode.FieldName = "Stcode"
        Me.Stcode.Name = "Stcode"
        Me.Stcode.OptionsColumn.AllowEdit = False
        Me.Stcode.OptionsColumn.AllowFocus = False
        '
        'Barcodeitem
        '
        Me.Barcodeitem.Caption = "รหัสบาร์โค๊ด"
        Me.Barcodeitem.ColumnEdit = Me.RpBarcode
        Me.Barcodeitem.FieldName = "Barcodeitem"
        Me.Barcodeitem.Name = "Barcodeitem"
        Me.Barcodeitem.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Barcodeitem.OptionsFilter.AllowAutoFilter = False
        Me.Barcodeitem.OptionsFilter.AllowFilter = False
        Me.Barcodeitem.Visible = True
        Me.Barcodeitem.VisibleIndex = 0
        Me.Barcodeitem.Width = 133
        '
        'RpBarcode
        '
        Me.RpBarcode.AutoHeight = False
        Me.RpBarcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpBarcode.Name = "RpBarcode"
        '
        'Stdes
        '
        Me.Stdes.Caption = "รายละเอียด"
        Me.Stdes.FieldName = "Stdes"
        Me.Stdes.Name = "Stdes"
        Me.Stdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stdes.OptionsFilter.AllowAutoFilter = False
        Me.Stdes.OptionsFilter.AllowFilter = False
        Me.Stdes.Visible = True
        Me.Stdes.VisibleIndex = 1
        Me.Stdes.Width = 325
        '
        'Stitem
        '
        Me.Stitem.Caption = "รหัสหน่วยนับ"
        Me.Stitem.FieldName = "Stitem"
        Me.Stitem.Name = "Stitem"
        Me.Stitem.OptionsFilter.AllowAutoFilter = False
        Me.Stitem.OptionsFilter.AllowFilter = False
        Me.Stitem.Width = 40
        '
        'Pricetype
        '
        Me.Pricetype.Caption = "ชนิดราคา"
        Me.Pricetype.ColumnEdit = Me.RpComboPricetype
        Me.Pricetype.FieldName = "Pricetype"
        Me.Pricetype.Name = "Pricetype"
        Me.Pricetype.OptionsFilter.AllowAutoFilter = False
        Me.Pricetype.OptionsFilter.AllowFilter = False
        Me.Pricetype.Visible = True
        Me.Pricetype.VisibleIndex = 3
        Me.Pricetype.Width = 95
        '
        'RpComboPricetype
        '
        Me.RpComboPricetype.AutoHeight = False
        Me.RpComboPricetype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpComboPricetype.Items.AddRange(New Object() {"A", "B", "C", "D", "E"})
        Me.RpComboPricetype.Name = "RpComboPricetype"
        Me.RpComboPricetype.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'Usecount
        '
        Me.Usecount.Caption = "หน่วยนับ"
        Me.Usecount.ColumnEdit = Me.RpUsecount
        Me.Usecount.FieldName = "Usecount"
        Me.Usecount.Name = "Usecount"
        Me.Usecount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Usecount.OptionsFilter.AllowAutoFilter = False
        Me.Usecount.OptionsFilter.AllowFilter = False
        Me.Usecount.Visible = True
        Me.Usecount.VisibleIndex = 2
        Me.Usecount.Width = 108
        '
        'RpUsecount
        '
        Me.RpUsecount.AutoHeight = False
        Me.RpUsecount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpUsecount.Name = "RpUsecount"
        '
        'Quan
        '
        Me.Quan.Caption = "จำนวน"
        Me.Quan.ColumnEdit = Me.RpQuan
        Me.Quan.DisplayFormat.FormatString = "n2"
        Me.Quan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Quan.FieldName = "Quan"
        Me.Quan.Name = "Quan"
        Me.Quan.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Quan.OptionsFilter.AllowAutoFilter = False
        Me.Quan.OptionsFilter.AllowFilter = False
        Me.Quan.Visible = True
        Me.Quan.VisibleIndex = 5
        Me.Quan.Width = 105
        '
        'RpQuan
        '
        Me.RpQuan.AutoHeight = False
        Me.RpQuan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpQuan.DisplayFormat.FormatString = "n2"
        Me.RpQuan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.EditFormat.FormatString = "n2"
        Me.RpQuan.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.Name = "RpQuan"
        '
        'Price
        '
        Me.Price.Caption = "ราคา"
        Me.Price.ColumnEdit = Me.RpPrice
        Me.Price.DisplayFormat.FormatString = "n2"
        Me.Price.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Price.FieldName = "Price"
        Me.Price.Name = "Price"
        Me.Price.OptionsFilter.AllowAutoFilter = False
        Me.Price.OptionsFilter.AllowFilter = False
        Me.Price.Visible = True
        Me.Price.VisibleIndex = 4
        Me.Price.Width = 82
        '
        'RpPrice
        '
        Me.RpPrice.AutoHeight = False
        Me.RpPrice.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpPrice.DisplayFormat.FormatString = "n2"
        Me.RpPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.EditFormat.FormatString = "n2"
        Me.RpPrice.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.Mask.EditMask = "n2"
        Me.RpPrice.Name = "RpPrice"
        '
        'RpSN
        '
        Me.RpSN.AutoHeight = False
        Me.RpSN.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpSN.Name = "RpSN"
        Me.RpSN.ReadOnly = True
        '
        'RpReduceitemmoney
        '
        Me.RpReduceitemmoney.AutoHeight = False
        Me.RpReduceitemmoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpReduceitemmoney.DisplayFormat.FormatString = "n2"
        Me.RpReduceitemmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduceitemmoney.EditFormat.FormatString = "n2"
        Me.RpReduceitemmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduceitemmoney.Name = "RpReduceitemmoney"
        '
        'RpLocationcode
        '
        Me.RpLocationcode.AutoHeight = False
        Me.RpLocationcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpLocationcode.Name = "RpLocationcode"
        Me.RpLocationcode.ReadOnly = True
        '
        'RpCost
        '
        Me.RpCost.AutoHeight = False
        Me.RpCost.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpCost.DisplayFormat.FormatString = "n2"
        Me.RpCost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpCost.EditFormat.FormatString = "n2"
        Me.RpCost.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpCost.Mask.EditMask = "n2"
        Me.RpCost.Name = "RpCost"
        '
        'RpAmount
        '
        Me.RpAmount.AutoHeight = False
        Me.RpAmount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpAmount.DisplayFormat.FormatString = "n2"
        Me.RpAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpAmount.EditFormat.FormatString = "n2"
        Me.RpAmount.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpAmount.Mask.EditMask = "n2"
        Me.RpAmount.Name = "RpAmount"
        '
        'TxtQuan
        '
        Me.TxtQuan.Location = New System.Drawing.Point(379, 17)
        Me.TxtQuan.Name = "TxtQuan"
        Me.TxtQuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtQuan.Properties.DisplayFormat.FormatString = "n0"
        Me.TxtQuan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtQuan.Properties.EditFormat.FormatString = "n0"
        Me.TxtQuan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtQuan.Properties.Mask.EditMask = "n0"
        Me.TxtQuan.Size = New System.Drawing.Size(136, 20)
        Me.TxtQuan.TabIndex = 2
        '
        'LbQuan
        '
        Me.LbQuan.AutoSize = True
        Me.LbQuan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbQuan.Location = New System.Drawing.Point(313, 20)
        Me.LbQuan.Name = "LbQuan"
        Me.LbQuan.Size = New System.Drawing.Size(40, 13)
        Me.LbQuan.TabIndex = 204
        Me.LbQuan.Text = "จำนวน"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(8, 766)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(982, 14)
        Me.ProgressBar.TabIndex = 202
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(10, 737)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 10
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 737)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 11
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'TxtBarcodedes
        '
        Me.TxtBarcodedes.Location = New System.Drawing.Point(691, 17)
        Me.TxtBarcodedes.MaxLength = 30
        Me.TxtBarcodedes.Name = "TxtBarcodedes"
        Me.TxtBarcodedes.Size = New System.Drawing.Size(157, 20)
        Me.TxtBarcodedes.TabIndex = 5
        '
        'LbBarcodedes
        '
        Me.LbBarcodedes.AutoSize = True
        Me.LbBarcodedes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBarcodedes.Location = New System.Drawing.Point(602, 20)
        Me.LbBarcodedes.Name = "LbBarcodedes"
        Me.LbBarcodedes.Size = New System.Drawing.Size(70, 13)
        Me.LbBarcodedes.TabIndex = 199
        Me.LbBarcodedes.Text = "ข้อมูลประกอบ"
        '
        'BtnGenbarcode
        '
        Me.BtnGenbarcode.Image = CType(resources.GetObject("BtnGenbarcode.Image"), System.Drawing.Image)
        Me.BtnGenbarcode.Location = New System.Drawing.Point(884, 18)
        Me.BtnGenbarcode.Name = "BtnGenbarcode"
        Me.BtnGenbarcode.Size = New System.Drawing.Size(104, 72)
        Me.BtnGenbarcode.TabIndex = 8
        Me.BtnGenbarcode.TabStop = False
        Me.BtnGenbarcode.UseVisualStyleBackColor = True
        '
        'LbBarcodeend
        '
        Me.LbBarcodeend.AutoSize = True
        Me.LbBarcodeend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBarcodeend.Location = New System.Drawing.Point(602, 73)
        Me.LbBarcodeend.Name = "LbBarcodeend"
        Me.LbBarcodeend.Size = New System.Drawing.Size(38, 13)
        Me.LbBarcodeend.TabIndex = 194
        Me.LbBarcodeend.Text = "ถึงรหัส"
        '
        'LbPricetype
        '
        Me.LbPricetype.AutoSize = True
        Me.LbPricetype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPricetype.Location = New System.Drawing.Point(313, 46)
        Me.LbPricetype.Name = "LbPricetype"
        Me.LbPricetype.Size = New System.Drawing.Size(50, 13)
        Me.LbPricetype.TabIndex = 191
        Me.LbPricetype.Text = "ราคาที่ใช้"
        '
        'ComboPricetype
        '
        Me.ComboPricetype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPricetype.FormattingEnabled = True
        Me.ComboPricetype.Items.AddRange(New Object() {"A", "B", "C", "D", "E"})
        Me.ComboPricetype.Location = New System.Drawing.Point(379, 43)
        Me.ComboPricetype.Name = "ComboPricetype"
        Me.ComboPricetype.Size = New System.Drawing.Size(136, 21)
        Me.ComboPricetype.TabIndex = 3
        '
        'CheckBoxShowprice
        '
        Me.CheckBoxShowprice.AutoSize = True
        Me.CheckBoxShowprice.Location = New System.Drawing.Point(379, 71)
        Me.CheckBoxShowprice.Name = "CheckBoxShowprice"
        Me.CheckBoxShowprice.Size = New System.Drawing.Size(101, 17)
        Me.CheckBoxShowprice.TabIndex = 4
        Me.CheckBoxShowprice.Text = "แสดงราคาสินค้า"
        Me.CheckBoxShowprice.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton5)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.Location = New System.Drawing.Point(152, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(135, 92)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เลือกชนิดบาร์โค๊ด"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 42)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(65, 17)
        Me.RadioButton5.TabIndex = 1
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Code 39"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton4.TabIndex = 0
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Code 128b"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(6, 65)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(62, 17)
        Me.RadioButton6.TabIndex = 2
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "EAN 13"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(135, 92)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "เลือกชนิดการพิมพ์"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ทุกรหัส"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(6, 42)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(69, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "รหัสเดียว"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 65)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(75, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "กำหนดเอง"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'LbBarcodebegin
        '
        Me.LbBarcodebegin.AutoSize = True
        Me.LbBarcodebegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBarcodebegin.Location = New System.Drawing.Point(602, 46)
        Me.LbBarcodebegin.Name = "LbBarcodebegin"
        Me.LbBarcodebegin.Size = New System.Drawing.Size(57, 13)
        Me.LbBarcodebegin.TabIndex = 3
        Me.LbBarcodebegin.Text = "เลขเริ่มต้น"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "view.png")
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
        Me.TabControlFHD.TabIndex = 9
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
        Me.TabPage4.ImageIndex = 1
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(727, 783)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "ค้นหาข้อมูล"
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
        Me.GridViewSeekstcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stcodeseek, Me.Barcodeitemseek, Me.Stdesseek})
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
        'Stcodeseek
        '
        Me.Stcodeseek.Caption = "รหัสสินค้า"
        Me.Stcodeseek.FieldName = "Stcode"
        Me.Stcodeseek.Name = "Stcodeseek"
        Me.Stcodeseek.OptionsColumn.AllowEdit = False
        Me.Stcodeseek.OptionsColumn.AllowFocus = False
        Me.Stcodeseek.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stcodeseek.OptionsFilter.AllowAutoFilter = False
        Me.Stcodeseek.OptionsFilter.AllowFilter = False
        Me.Stcodeseek.Visible = True
        Me.Stcodeseek.VisibleIndex = 0
        Me.Stcodeseek.Width = 128
        '
        'Barcodeitemseek
        '
        Me.Barcodeitemseek.Caption = "รหัสบาร์โค้ด"
        Me.Barcodeitemseek.FieldName = "Barcodeitem"
        Me.Barcodeitemseek.Name = "Barcodeitemseek"
        Me.Barcodeitemseek.OptionsColumn.AllowEdit = False
        Me.Barcodeitemseek.OptionsColumn.AllowFocus = False
        Me.Barcodeitemseek.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Barcodeitemseek.OptionsFilter.AllowAutoFilter = False
        Me.Barcodeitemseek.OptionsFilter.AllowFilter = False
        Me.Barcodeitemseek.Visible = True
        Me.Barcodeitemseek.VisibleIndex = 1
        Me.Barcodeitemseek.Width = 148
        '
        'Stdesseek
        '
        Me.Stdesseek.Caption = "รายละเอียด"
        Me.Stdesseek.FieldName = "Stdes"
        Me.Stdesseek.Name = "Stdesseek"
        Me.Stdesseek.OptionsColumn.AllowEdit = False
        Me.Stdesseek.OptionsColumn.AllowFocus = False
        Me.Stdesseek.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stdesseek.OptionsFilter.AllowAutoFilter = False
        Me.Stdesseek.OptionsFilter.AllowFilter = False
        Me.Stdesseek.Visible = True
        Me.Stdesseek.VisibleIndex = 2
        Me.Stdesseek.Width = 437
        '
        'BtnCleartext
        '
        Me.BtnCleartext.Image = CType(resources.GetObject("BtnCleartext.Image"), System.Drawing.Image)
        Me.BtnCleartext.Location = New System.Drawing.Point(613, 11)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 127
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
        '
        'Frm_barcode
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
        Me.Name = "Frm_barcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "พิมพ์บาร์โค๊ด"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtBarcodeend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBarcodebegin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpComboPricetype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpUsecount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpLocationcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtQuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekstcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekstcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
