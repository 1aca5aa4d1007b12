Partial Class Frm_arcard
    Inherits System.Windows.Forms.Form

    'หมายเหตุ: โพรซีเยอร์ต่อไปนี้จำเป็นสำหรับ Windows Form Designer
    'สามารถแก้ไขได้โดยใช้ Windows Form Designer  
    'ห้ามแก้ไขโดยใช้ตัวแก้ไขโค้ด
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_arcard))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbArname = New System.Windows.Forms.Label
        Me.TxtArname = New System.Windows.Forms.TextBox
        Me.LbAraddr = New System.Windows.Forms.Label
        Me.TxtAraddr1 = New System.Windows.Forms.TextBox
        Me.TxtAraddr2 = New System.Windows.Forms.TextBox
        Me.TxtArtel = New System.Windows.Forms.TextBox
        Me.LbAptel = New System.Windows.Forms.Label
        Me.GridControl = New DevExpress.XtraGrid.GridControl
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Days = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpDays = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.Times = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Refdoc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpRefdoc = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.Taxdoc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpTaxdoc = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.Refarinvoice = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Dateline = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpDateline = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.Part = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Totalmoney = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpTotalmoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.Totalpayment = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpTotalpayment = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.Totalreduce = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpTotalreduce = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.Totaladd = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpTotaladd = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.Totalcredit = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpTotalcredit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.Status = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpStatus = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.TxtCreditmoney = New DevExpress.XtraEditors.CalcEdit
        Me.LbTotalamount = New System.Windows.Forms.Label
        Me.LbTotalreducepercent = New System.Windows.Forms.Label
        Me.TxtTotalcreditmoney = New DevExpress.XtraEditors.CalcEdit
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LbCondition = New System.Windows.Forms.Label
        Me.ComboShow = New System.Windows.Forms.ComboBox
        Me.BtnRefresh = New System.Windows.Forms.Button
        Me.LbEndday = New System.Windows.Forms.Label
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit
        Me.LbBeginday = New System.Windows.Forms.Label
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit
        Me.Lbemail = New System.Windows.Forms.Label
        Me.TxtAremail = New System.Windows.Forms.TextBox
        Me.LbApfax = New System.Windows.Forms.Label
        Me.TxtArfax = New System.Windows.Forms.TextBox
        Me.LbArtitle = New System.Windows.Forms.Label
        Me.TxtArtitle = New System.Windows.Forms.TextBox
        Me.TxtArcode = New System.Windows.Forms.TextBox
        Me.LbArcode = New System.Windows.Forms.Label
        Me.BtnSeekArcode = New System.Windows.Forms.Button
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.BtnCleartext = New System.Windows.Forms.Button
        Me.LbSeektopic = New System.Windows.Forms.Label
        Me.BtnSeek = New System.Windows.Forms.Button
        Me.TxtSeekarcard = New System.Windows.Forms.TextBox
        Me.GridControlSeekarcard = New DevExpress.XtraGrid.GridControl
        Me.GridViewSeekarcard = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Arcode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Arname = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Totalcreditmoney = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpTotalcreditmoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.ToolStrip.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDays.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpRefdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTaxdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDateline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDateline.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalpayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalreduce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotaladd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalcredit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCreditmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalcreditmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekarcard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekarcard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalcreditmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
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
        'LbArname
        '
        Me.LbArname.AutoSize = True
        Me.LbArname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArname.Location = New System.Drawing.Point(303, 38)
        Me.LbArname.Name = "LbArname"
        Me.LbArname.Size = New System.Drawing.Size(20, 13)
        Me.LbArname.TabIndex = 73
        Me.LbArname.Text = "ชื่อ"
        '
        'TxtArname
        '
        Me.TxtArname.Location = New System.Drawing.Point(344, 35)
        Me.TxtArname.MaxLength = 150
        Me.TxtArname.Name = "TxtArname"
        Me.TxtArname.ReadOnly = True
        Me.TxtArname.Size = New System.Drawing.Size(644, 20)
        Me.TxtArname.TabIndex = 5
        Me.TxtArname.TabStop = False
        '
        'LbAraddr
        '
        Me.LbAraddr.AutoSize = True
        Me.LbAraddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAraddr.Location = New System.Drawing.Point(9, 64)
        Me.LbAraddr.Name = "LbAraddr"
        Me.LbAraddr.Size = New System.Drawing.Size(27, 13)
        Me.LbAraddr.TabIndex = 75
        Me.LbAraddr.Text = "ที่อยู่"
        '
        'TxtAraddr1
        '
        Me.TxtAraddr1.Location = New System.Drawing.Point(100, 61)
        Me.TxtAraddr1.MaxLength = 100
        Me.TxtAraddr1.Name = "TxtAraddr1"
        Me.TxtAraddr1.ReadOnly = True
        Me.TxtAraddr1.Size = New System.Drawing.Size(368, 20)
        Me.TxtAraddr1.TabIndex = 6
        Me.TxtAraddr1.TabStop = False
        '
        'TxtAraddr2
        '
        Me.TxtAraddr2.Location = New System.Drawing.Point(477, 61)
        Me.TxtAraddr2.MaxLength = 100
        Me.TxtAraddr2.Name = "TxtAraddr2"
        Me.TxtAraddr2.ReadOnly = True
        Me.TxtAraddr2.Size = New System.Drawing.Size(511, 20)
        Me.TxtAraddr2.TabIndex = 7
        Me.TxtAraddr2.TabStop = False
        '
        'TxtArtel
        '
        Me.TxtArtel.Location = New System.Drawing.Point(100, 87)
        Me.TxtArtel.MaxLength = 100
        Me.TxtArtel.Name = "TxtArtel"
        Me.TxtArtel.ReadOnly = True
        Me.TxtArtel.Size = New System.Drawing.Size(325, 20)
        Me.TxtArtel.TabIndex = 8
        Me.TxtArtel.TabStop = False
        '
        'LbAptel
        '
        Me.LbAptel.AutoSize = True
        Me.LbAptel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAptel.Location = New System.Drawing.Point(9, 90)
        Me.LbAptel.Name = "LbAptel"
        Me.LbAptel.Size = New System.Drawing.Size(48, 13)
        Me.LbAptel.TabIndex = 79
        Me.LbAptel.Text = "โทรศัพท์"
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(12, 113)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpStatus, Me.RpTotalcredit, Me.RpTotaladd, Me.RpTotalreduce, Me.RpTotalpayment, Me.RpTotalmoney, Me.RpDateline, Me.RpDays, Me.RpTaxdoc, Me.RpRefdoc})
        Me.GridControl.Size = New System.Drawing.Size(974, 554)
        Me.GridControl.TabIndex = 24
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Days, Me.Times, Me.Refdoc, Me.Taxdoc, Me.Refarinvoice, Me.Dateline, Me.Part, Me.Totalmoney, Me.Totalpayment, Me.Totalreduce, Me.Totaladd, Me.Totalcredit, Me.Status})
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
        'Days
        '
        Me.Days.Caption = "วันที่"
        Me.Days.ColumnEdit = Me.RpDays
        Me.Days.FieldName = "Days"
        Me.Days.Name = "Days"
        Me.Days.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Days.OptionsFilter.AllowAutoFilter = False
        Me.Days.OptionsFilter.AllowFilter = False
        Me.Days.Visible = True
        Me.Days.VisibleIndex = 4
        Me.Days.Width = 85
        '
        'RpDays
        '
        Me.RpDays.AutoHeight = False
        Me.RpDays.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpDays.Name = "RpDays"
        Me.RpDays.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        '
        'Times
        '
        Me.Times.Caption = "เวลา"
        Me.Times.FieldName = "Times"
        Me.Times.Name = "Times"
        Me.Times.OptionsColumn.AllowEdit = False
        Me.Times.OptionsColumn.AllowFocus = False
        Me.Times.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Times.OptionsColumn.ReadOnly = True
        Me.Times.OptionsFilter.AllowAutoFilter = False
        Me.Times.OptionsFilter.AllowFilter = False
        Me.Times.Width = 58
        '
        'Refdoc
        '
        Me.Refdoc.Caption = "อ้างถึง"
        Me.Refdoc.ColumnEdit = Me.RpRefdoc
        Me.Refdoc.FieldName = "Refdoc"
        Me.Refdoc.Name = "Refdoc"
        Me.Refdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Refdoc.OptionsFilter.AllowAutoFilter = False
        Me.Refdoc.OptionsFilter.AllowFilter = False
        Me.Refdoc.Visible = True
        Me.Refdoc.VisibleIndex = 1
        Me.Refdoc.Width = 61
        '
        'RpRefdoc
        '
        Me.RpRefdoc.AutoHeight = False
        Me.RpRefdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpRefdoc.Name = "RpRefdoc"
        '
        'Taxdoc
        '
        Me.Taxdoc.Caption = "ใบเสร็จ"
        Me.Taxdoc.ColumnEdit = Me.RpTaxdoc
        Me.Taxdoc.FieldName = "Taxdoc"
        Me.Taxdoc.Name = "Taxdoc"
        Me.Taxdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Taxdoc.OptionsFilter.AllowAutoFilter = False
        Me.Taxdoc.OptionsFilter.AllowFilter = False
        Me.Taxdoc.Visible = True
        Me.Taxdoc.VisibleIndex = 2
        Me.Taxdoc.Width = 67
        '
        'RpTaxdoc
        '
        Me.RpTaxdoc.AutoHeight = False
        Me.RpTaxdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpTaxdoc.Name = "RpTaxdoc"
        '
        'Refarinvoice
        '
        Me.Refarinvoice.Caption = "ใบแจ้งหนี้"
        Me.Refarinvoice.FieldName = "Refarinvoice"
        Me.Refarinvoice.Name = "Refarinvoice"
        Me.Refarinvoice.Visible = True
        Me.Refarinvoice.VisibleIndex = 3
        Me.Refarinvoice.Width = 68
        '
        'Dateline
        '
        Me.Dateline.Caption = "กำหนดชำระ"
        Me.Dateline.ColumnEdit = Me.RpDateline
        Me.Dateline.FieldName = "Dateline"
        Me.Dateline.Name = "Dateline"
        Me.Dateline.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Dateline.OptionsFilter.AllowAutoFilter = False
        Me.Dateline.OptionsFilter.AllowFilter = False
        Me.Dateline.Visible = True
        Me.Dateline.VisibleIndex = 0
        Me.Dateline.Width = 87
        '
        'RpDateline
        '
        Me.RpDateline.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpDateline.AutoHeight = False
        Me.RpDateline.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpDateline.Name = "RpDateline"
        Me.RpDateline.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        '
        'Part
        '
        Me.Part.Caption = "รายการ"
        Me.Part.FieldName = "Part"
        Me.Part.Name = "Part"
        Me.Part.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Part.OptionsFilter.AllowAutoFilter = False
        Me.Part.OptionsFilter.AllowFilter = False
        Me.Part.Visible = True
        Me.Part.VisibleIndex = 5
        Me.Part.Width = 139
        '
        'Totalmoney
        '
        Me.Totalmoney.Caption = "ยอดหนี้"
        Me.Totalmoney.ColumnEdit = Me.RpTotalmoney
        Me.Totalmoney.DisplayFormat.FormatString = "n2"
        Me.Totalmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalmoney.FieldName = "Totalmoney"
        Me.Totalmoney.Name = "Totalmoney"
        Me.Totalmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalmoney.OptionsFilter.AllowAutoFilter = False
        Me.Totalmoney.OptionsFilter.AllowFilter = False
        Me.Totalmoney.Visible = True
        Me.Totalmoney.VisibleIndex = 6
        Me.Totalmoney.Width = 73
        '
        'RpTotalmoney
        '
        Me.RpTotalmoney.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpTotalmoney.AutoHeight = False
        Me.RpTotalmoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalmoney.DisplayFormat.FormatString = "n2"
        Me.RpTotalmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalmoney.EditFormat.FormatString = "n2"
        Me.RpTotalmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalmoney.Mask.EditMask = "n2"
        Me.RpTotalmoney.Name = "RpTotalmoney"
        '
        'Totalpayment
        '
        Me.Totalpayment.Caption = "ชำระแล้ว"
        Me.Totalpayment.ColumnEdit = Me.RpTotalpayment
        Me.Totalpayment.DisplayFormat.FormatString = "n2"
        Me.Totalpayment.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalpayment.FieldName = "Totalpayment"
        Me.Totalpayment.Name = "Totalpayment"
        Me.Totalpayment.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalpayment.OptionsFilter.AllowAutoFilter = False
        Me.Totalpayment.OptionsFilter.AllowFilter = False
        Me.Totalpayment.Visible = True
        Me.Totalpayment.VisibleIndex = 7
        Me.Totalpayment.Width = 67
        '
        'RpTotalpayment
        '
        Me.RpTotalpayment.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpTotalpayment.AutoHeight = False
        Me.RpTotalpayment.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalpayment.DisplayFormat.FormatString = "n2"
        Me.RpTotalpayment.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalpayment.EditFormat.FormatString = "n2"
        Me.RpTotalpayment.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalpayment.Mask.EditMask = "n2"
        Me.RpTotalpayment.Name = "RpTotalpayment"
        '
        'Totalreduce
        '
        Me.Totalreduce.Caption = "ลดหนี้"
        Me.Totalreduce.ColumnEdit = Me.RpTotalreduce
        Me.Totalreduce.DisplayFormat.FormatString = "n2"
        Me.Totalreduce.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalreduce.FieldName = "Totalreduce"
        Me.Totalreduce.Name = "Totalreduce"
        Me.Totalreduce.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalreduce.OptionsFilter.AllowAutoFilter = False
        Me.Totalreduce.OptionsFilter.AllowFilter = False
        Me.Totalreduce.Visible = True
        Me.Totalreduce.VisibleIndex = 8
        Me.Totalreduce.Width = 57
        '
        'RpTotalreduce
        '
        Me.RpTotalreduce.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpTotalreduce.AutoHeight = False
        Me.RpTotalreduce.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalreduce.DisplayFormat.FormatString = "n2"
        Me.RpTotalreduce.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalreduce.EditFormat.FormatString = "n2"
        Me.RpTotalreduce.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalreduce.Mask.EditMask = "n2"
        Me.RpTotalreduce.Name = "RpTotalreduce"
        '
        'Totaladd
        '
        Me.Totaladd.Caption = "เพิ่มหนี้"
        Me.Totaladd.ColumnEdit = Me.RpTotaladd
        Me.Totaladd.DisplayFormat.FormatString = "n2"
        Me.Totaladd.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totaladd.FieldName = "Totaladd"
        Me.Totaladd.Name = "Totaladd"
        Me.Totaladd.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totaladd.OptionsFilter.AllowAutoFilter = False
        Me.Totaladd.OptionsFilter.AllowFilter = False
        Me.Totaladd.Visible = True
        Me.Totaladd.VisibleIndex = 9
        Me.Totaladd.Width = 45
        '
        'RpTotaladd
        '
        Me.RpTotaladd.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpTotaladd.AutoHeight = False
        Me.RpTotaladd.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotaladd.DisplayFormat.FormatString = "n2"
        Me.RpTotaladd.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotaladd.EditFormat.FormatString = "n2"
        Me.RpTotaladd.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotaladd.Mask.EditMask = "n2"
        Me.RpTotaladd.Name = "RpTotaladd"
        '
        'Totalcredit
        '
        Me.Totalcredit.Caption = "คงค้าง"
        Me.Totalcredit.ColumnEdit = Me.RpTotalcredit
        Me.Totalcredit.DisplayFormat.FormatString = "n2"
        Me.Totalcredit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalcredit.FieldName = "Totalcredit"
        Me.Totalcredit.Name = "Totalcredit"
        Me.Totalcredit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalcredit.OptionsFilter.AllowAutoFilter = False
        Me.Totalcredit.OptionsFilter.AllowFilter = False
        Me.Totalcredit.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Totalcredit.Visible = True
        Me.Totalcredit.VisibleIndex = 10
        Me.Totalcredit.Width = 78
        '
        'RpTotalcredit
        '
        Me.RpTotalcredit.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpTotalcredit.AutoHeight = False
        Me.RpTotalcredit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalcredit.DisplayFormat.FormatString = "n2"
        Me.RpTotalcredit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalcredit.EditFormat.FormatString = "n2"
        Me.RpTotalcredit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalcredit.Mask.EditMask = "n2"
        Me.RpTotalcredit.Name = "RpTotalcredit"
        '
        'Status
        '
        Me.Status.Caption = "สถานะ"
        Me.Status.ColumnEdit = Me.RpStatus
        Me.Status.FieldName = "Status"
        Me.Status.Name = "Status"
        Me.Status.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Status.OptionsFilter.AllowAutoFilter = False
        Me.Status.OptionsFilter.AllowFilter = False
        Me.Status.Visible = True
        Me.Status.VisibleIndex = 11
        Me.Status.Width = 53
        '
        'RpStatus
        '
        Me.RpStatus.AutoHeight = False
        Me.RpStatus.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpStatus.Items.AddRange(New Object() {"X = ปกติ", "C = ยกเลิก"})
        Me.RpStatus.Name = "RpStatus"
        Me.RpStatus.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'TxtCreditmoney
        '
        Me.TxtCreditmoney.Location = New System.Drawing.Point(639, 715)
        Me.TxtCreditmoney.Name = "TxtCreditmoney"
        Me.TxtCreditmoney.Properties.Appearance.ForeColor = System.Drawing.Color.Green
        Me.TxtCreditmoney.Properties.Appearance.Options.UseForeColor = True
        Me.TxtCreditmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtCreditmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtCreditmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtCreditmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtCreditmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtCreditmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtCreditmoney.Properties.Mask.EditMask = "n2"
        Me.TxtCreditmoney.Properties.ReadOnly = True
        Me.TxtCreditmoney.Size = New System.Drawing.Size(111, 20)
        Me.TxtCreditmoney.TabIndex = 5
        Me.TxtCreditmoney.TabStop = False
        '
        'LbTotalamount
        '
        Me.LbTotalamount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalamount.Location = New System.Drawing.Point(565, 718)
        Me.LbTotalamount.Name = "LbTotalamount"
        Me.LbTotalamount.Size = New System.Drawing.Size(68, 13)
        Me.LbTotalamount.TabIndex = 82
        Me.LbTotalamount.Text = "วงเงินเครดิต"
        Me.LbTotalamount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbTotalreducepercent
        '
        Me.LbTotalreducepercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalreducepercent.Location = New System.Drawing.Point(756, 718)
        Me.LbTotalreducepercent.Name = "LbTotalreducepercent"
        Me.LbTotalreducepercent.Size = New System.Drawing.Size(91, 13)
        Me.LbTotalreducepercent.TabIndex = 83
        Me.LbTotalreducepercent.Text = "รวมคงค้าง"
        Me.LbTotalreducepercent.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotalcreditmoney
        '
        Me.TxtTotalcreditmoney.Location = New System.Drawing.Point(853, 715)
        Me.TxtTotalcreditmoney.Name = "TxtTotalcreditmoney"
        Me.TxtTotalcreditmoney.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.TxtTotalcreditmoney.Properties.Appearance.Options.UseForeColor = True
        Me.TxtTotalcreditmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalcreditmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotalcreditmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalcreditmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalcreditmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalcreditmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalcreditmoney.Properties.Mask.EditMask = "n2"
        Me.TxtTotalcreditmoney.Properties.ReadOnly = True
        Me.TxtTotalcreditmoney.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotalcreditmoney.TabIndex = 6
        Me.TxtTotalcreditmoney.TabStop = False
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 810)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LbCondition)
        Me.TabPage1.Controls.Add(Me.ComboShow)
        Me.TabPage1.Controls.Add(Me.BtnRefresh)
        Me.TabPage1.Controls.Add(Me.LbEndday)
        Me.TabPage1.Controls.Add(Me.TxtEndday)
        Me.TabPage1.Controls.Add(Me.LbBeginday)
        Me.TabPage1.Controls.Add(Me.TxtBeginday)
        Me.TabPage1.Controls.Add(Me.Lbemail)
        Me.TabPage1.Controls.Add(Me.TxtAremail)
        Me.TabPage1.Controls.Add(Me.LbApfax)
        Me.TabPage1.Controls.Add(Me.TxtArfax)
        Me.TabPage1.Controls.Add(Me.LbArtitle)
        Me.TabPage1.Controls.Add(Me.TxtArtitle)
        Me.TabPage1.Controls.Add(Me.TxtArcode)
        Me.TabPage1.Controls.Add(Me.LbArcode)
        Me.TabPage1.Controls.Add(Me.BtnSeekArcode)
        Me.TabPage1.Controls.Add(Me.TxtTotalcreditmoney)
        Me.TabPage1.Controls.Add(Me.LbTotalreducepercent)
        Me.TabPage1.Controls.Add(Me.LbArname)
        Me.TabPage1.Controls.Add(Me.LbTotalamount)
        Me.TabPage1.Controls.Add(Me.TxtArname)
        Me.TabPage1.Controls.Add(Me.TxtCreditmoney)
        Me.TabPage1.Controls.Add(Me.LbAraddr)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtAraddr1)
        Me.TabPage1.Controls.Add(Me.TxtAraddr2)
        Me.TabPage1.Controls.Add(Me.TxtArtel)
        Me.TabPage1.Controls.Add(Me.LbAptel)
        Me.TabPage1.Controls.Add(Me.ShapeContainer1)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลการ์ดลูกหนี้"
        '
        'LbCondition
        '
        Me.LbCondition.AutoSize = True
        Me.LbCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCondition.Location = New System.Drawing.Point(16, 744)
        Me.LbCondition.Name = "LbCondition"
        Me.LbCondition.Size = New System.Drawing.Size(43, 13)
        Me.LbCondition.TabIndex = 302
        Me.LbCondition.Text = "เงื่อนไข"
        Me.LbCondition.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboShow
        '
        Me.ComboShow.FormattingEnabled = True
        Me.ComboShow.Items.AddRange(New Object() {"1 = แสดงข้อมูลทั้งหมด", "2 = แสดงเฉพาะข้อมูลที่มียอดคงค้าง", "3 = แสดงเฉพาะข้อมูลที่ยกเลิก"})
        Me.ComboShow.Location = New System.Drawing.Point(107, 741)
        Me.ComboShow.Name = "ComboShow"
        Me.ComboShow.Size = New System.Drawing.Size(193, 21)
        Me.ComboShow.TabIndex = 3
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Image = CType(resources.GetObject("BtnRefresh.Image"), System.Drawing.Image)
        Me.BtnRefresh.Location = New System.Drawing.Point(306, 688)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(78, 47)
        Me.BtnRefresh.TabIndex = 4
        Me.BtnRefresh.TabStop = False
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'LbEndday
        '
        Me.LbEndday.AutoSize = True
        Me.LbEndday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndday.Location = New System.Drawing.Point(16, 718)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(19, 13)
        Me.LbEndday.TabIndex = 155
        Me.LbEndday.Text = "ถึง"
        Me.LbEndday.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = Nothing
        Me.TxtEndday.Location = New System.Drawing.Point(107, 715)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtEndday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtEndday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.TxtEndday.Size = New System.Drawing.Size(193, 20)
        Me.TxtEndday.TabIndex = 2
        '
        'LbBeginday
        '
        Me.LbBeginday.AutoSize = True
        Me.LbBeginday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginday.Location = New System.Drawing.Point(16, 692)
        Me.LbBeginday.Name = "LbBeginday"
        Me.LbBeginday.Size = New System.Drawing.Size(85, 13)
        Me.LbBeginday.TabIndex = 151
        Me.LbBeginday.Text = "วันที่กำหนดชำระ"
        '
        'TxtBeginday
        '
        Me.TxtBeginday.EditValue = Nothing
        Me.TxtBeginday.Location = New System.Drawing.Point(107, 689)
        Me.TxtBeginday.Name = "TxtBeginday"
        Me.TxtBeginday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtBeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBeginday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtBeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.TxtBeginday.Size = New System.Drawing.Size(193, 20)
        Me.TxtBeginday.TabIndex = 1
        '
        'Lbemail
        '
        Me.Lbemail.AutoSize = True
        Me.Lbemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Lbemail.Location = New System.Drawing.Point(713, 90)
        Me.Lbemail.Name = "Lbemail"
        Me.Lbemail.Size = New System.Drawing.Size(36, 13)
        Me.Lbemail.TabIndex = 148
        Me.Lbemail.Text = "E-Mail"
        Me.Lbemail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtAremail
        '
        Me.TxtAremail.Location = New System.Drawing.Point(755, 87)
        Me.TxtAremail.MaxLength = 150
        Me.TxtAremail.Name = "TxtAremail"
        Me.TxtAremail.ReadOnly = True
        Me.TxtAremail.Size = New System.Drawing.Size(233, 20)
        Me.TxtAremail.TabIndex = 10
        Me.TxtAremail.TabStop = False
        '
        'LbApfax
        '
        Me.LbApfax.AutoSize = True
        Me.LbApfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApfax.Location = New System.Drawing.Point(434, 90)
        Me.LbApfax.Name = "LbApfax"
        Me.LbApfax.Size = New System.Drawing.Size(37, 13)
        Me.LbApfax.TabIndex = 146
        Me.LbApfax.Text = "แฟกซ์"
        Me.LbApfax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtArfax
        '
        Me.TxtArfax.Location = New System.Drawing.Point(477, 87)
        Me.TxtArfax.MaxLength = 100
        Me.TxtArfax.Name = "TxtArfax"
        Me.TxtArfax.ReadOnly = True
        Me.TxtArfax.Size = New System.Drawing.Size(230, 20)
        Me.TxtArfax.TabIndex = 9
        Me.TxtArfax.TabStop = False
        '
        'LbArtitle
        '
        Me.LbArtitle.AutoSize = True
        Me.LbArtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtitle.Location = New System.Drawing.Point(9, 38)
        Me.LbArtitle.Name = "LbArtitle"
        Me.LbArtitle.Size = New System.Drawing.Size(65, 13)
        Me.LbArtitle.TabIndex = 98
        Me.LbArtitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtArtitle
        '
        Me.TxtArtitle.Location = New System.Drawing.Point(100, 35)
        Me.TxtArtitle.MaxLength = 50
        Me.TxtArtitle.Name = "TxtArtitle"
        Me.TxtArtitle.ReadOnly = True
        Me.TxtArtitle.Size = New System.Drawing.Size(187, 20)
        Me.TxtArtitle.TabIndex = 4
        Me.TxtArtitle.TabStop = False
        '
        'TxtArcode
        '
        Me.TxtArcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcode.Location = New System.Drawing.Point(100, 9)
        Me.TxtArcode.MaxLength = 30
        Me.TxtArcode.Name = "TxtArcode"
        Me.TxtArcode.Size = New System.Drawing.Size(154, 20)
        Me.TxtArcode.TabIndex = 0
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.Location = New System.Drawing.Point(9, 12)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(54, 13)
        Me.LbArcode.TabIndex = 91
        Me.LbArcode.Text = "รหัสลูกหนี้"
        '
        'BtnSeekArcode
        '
        Me.BtnSeekArcode.Image = CType(resources.GetObject("BtnSeekArcode.Image"), System.Drawing.Image)
        Me.BtnSeekArcode.Location = New System.Drawing.Point(260, 7)
        Me.BtnSeekArcode.Name = "BtnSeekArcode"
        Me.BtnSeekArcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekArcode.TabIndex = 90
        Me.BtnSeekArcode.TabStop = False
        Me.BtnSeekArcode.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(990, 777)
        Me.ShapeContainer1.TabIndex = 301
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.RectangleShape1.Location = New System.Drawing.Point(6, 674)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(385, 93)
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
        Me.TabPage4.Controls.Add(Me.BtnSeek)
        Me.TabPage4.Controls.Add(Me.TxtSeekarcard)
        Me.TabPage4.Controls.Add(Me.GridControlSeekarcard)
        Me.TabPage4.ImageIndex = 1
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
        Me.BtnCleartext.TabIndex = 123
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
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeek.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeek.TabIndex = 116
        Me.BtnSeek.Text = "ค้น (F7)"
        Me.BtnSeek.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'TxtSeekarcard
        '
        Me.TxtSeekarcard.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekarcard.MaxLength = 200
        Me.TxtSeekarcard.Name = "TxtSeekarcard"
        Me.TxtSeekarcard.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekarcard.TabIndex = 115
        '
        'GridControlSeekarcard
        '
        Me.GridControlSeekarcard.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekarcard.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekarcard.MainView = Me.GridViewSeekarcard
        Me.GridControlSeekarcard.Name = "GridControlSeekarcard"
        Me.GridControlSeekarcard.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpTotalcreditmoney})
        Me.GridControlSeekarcard.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekarcard.TabIndex = 114
        Me.GridControlSeekarcard.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekarcard})
        '
        'GridViewSeekarcard
        '
        Me.GridViewSeekarcard.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarcard.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekarcard.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarcard.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekarcard.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekarcard.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarcard.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekarcard.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarcard.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarcard.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarcard.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarcard.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekarcard.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekarcard.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekarcard.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekarcard.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekarcard.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekarcard.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarcard.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekarcard.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarcard.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarcard.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarcard.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcard.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarcard.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarcard.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekarcard.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekarcard.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekarcard.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekarcard.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Arcode, Me.Arname, Me.Totalcreditmoney})
        Me.GridViewSeekarcard.GridControl = Me.GridControlSeekarcard
        Me.GridViewSeekarcard.Name = "GridViewSeekarcard"
        Me.GridViewSeekarcard.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekarcard.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekarcard.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekarcard.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekarcard.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekarcard.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekarcard.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekarcard.OptionsView.ShowIndicator = False
        Me.GridViewSeekarcard.PaintStyleName = "Office2003"
        '
        'Arcode
        '
        Me.Arcode.Caption = "รหัสลูกค้า"
        Me.Arcode.FieldName = "Arcode"
        Me.Arcode.Name = "Arcode"
        Me.Arcode.OptionsColumn.AllowEdit = False
        Me.Arcode.OptionsColumn.AllowFocus = False
        Me.Arcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arcode.OptionsFilter.AllowAutoFilter = False
        Me.Arcode.OptionsFilter.AllowFilter = False
        Me.Arcode.Visible = True
        Me.Arcode.VisibleIndex = 0
        Me.Arcode.Width = 128
        '
        'Arname
        '
        Me.Arname.Caption = "ชื่อ - นามสกุล"
        Me.Arname.FieldName = "Arname"
        Me.Arname.Name = "Arname"
        Me.Arname.OptionsColumn.AllowEdit = False
        Me.Arname.OptionsColumn.AllowFocus = False
        Me.Arname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arname.OptionsFilter.AllowAutoFilter = False
        Me.Arname.OptionsFilter.AllowFilter = False
        Me.Arname.Visible = True
        Me.Arname.VisibleIndex = 1
        Me.Arname.Width = 491
        '
        'Totalcreditmoney
        '
        Me.Totalcreditmoney.Caption = "รวมคงค้าง"
        Me.Totalcreditmoney.ColumnEdit = Me.RpTotalcreditmoney
        Me.Totalcreditmoney.DisplayFormat.FormatString = "n2"
        Me.Totalcreditmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalcreditmoney.FieldName = "Totalcreditmoney"
        Me.Totalcreditmoney.Name = "Totalcreditmoney"
        Me.Totalcreditmoney.OptionsColumn.AllowEdit = False
        Me.Totalcreditmoney.OptionsColumn.AllowFocus = False
        Me.Totalcreditmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalcreditmoney.OptionsFilter.AllowAutoFilter = False
        Me.Totalcreditmoney.OptionsFilter.AllowFilter = False
        Me.Totalcreditmoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Totalcreditmoney.Visible = True
        Me.Totalcreditmoney.VisibleIndex = 2
        Me.Totalcreditmoney.Width = 94
        '
        'RpTotalcreditmoney
        '
        Me.RpTotalcreditmoney.AutoHeight = False
        Me.RpTotalcreditmoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalcreditmoney.Name = "RpTotalcreditmoney"
        '
        'Frm_arcard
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
        Me.Name = "Frm_arcard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการ์ดลูกหนี้"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDays.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpRefdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTaxdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDateline.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDateline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalpayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalreduce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotaladd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalcredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCreditmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalcreditmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekarcard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekarcard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalcreditmoney, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
