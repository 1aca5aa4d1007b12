Partial Class Frm_arinvoice
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_arinvoice))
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
        Me.LbArname = New System.Windows.Forms.Label()
        Me.TxtArname = New System.Windows.Forms.TextBox()
        Me.LbAraddr = New System.Windows.Forms.Label()
        Me.TxtAraddr1 = New System.Windows.Forms.TextBox()
        Me.TxtAraddr2 = New System.Windows.Forms.TextBox()
        Me.TxtArtel = New System.Windows.Forms.TextBox()
        Me.LbAptel = New System.Windows.Forms.Label()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Days = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpDays = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.Times = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Refdoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpRefdoc = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Taxdoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTaxdoc = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Dateline = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpDateline = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.Part = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalmoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Totalpayment = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalpayment = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Totalreduce = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalreduce = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Totaladd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotaladd = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Totalcredit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalcredit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpStatus = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.LbTotalreducepercent = New System.Windows.Forms.Label()
        Me.TxtTotalall = New DevExpress.XtraEditors.CalcEdit()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.BtnAddcard = New System.Windows.Forms.Button()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.LbArbranchcode = New System.Windows.Forms.Label()
        Me.LbArtaxid = New System.Windows.Forms.Label()
        Me.TxtArbranchcode = New System.Windows.Forms.TextBox()
        Me.TxtArtaxid = New System.Windows.Forms.TextBox()
        Me.LbDocdateline = New System.Windows.Forms.Label()
        Me.TxtDocdateline = New DevExpress.XtraEditors.DateEdit()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbDocday = New System.Windows.Forms.Label()
        Me.TxtDocday = New DevExpress.XtraEditors.DateEdit()
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.LbDocno = New System.Windows.Forms.Label()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.Lbemail = New System.Windows.Forms.Label()
        Me.TxtAremail = New System.Windows.Forms.TextBox()
        Me.LbApfax = New System.Windows.Forms.Label()
        Me.TxtArfax = New System.Windows.Forms.TextBox()
        Me.LbArtitle = New System.Windows.Forms.Label()
        Me.TxtArtitle = New System.Windows.Forms.TextBox()
        Me.TxtArcode = New System.Windows.Forms.TextBox()
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.BtnSeekArcode = New System.Windows.Forms.Button()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekarinvoice = New System.Windows.Forms.Button()
        Me.TxtSeekarinvoice = New System.Windows.Forms.TextBox()
        Me.GridControlSeekarinvoice = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekarinvoice = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Docday = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Docno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalall = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpSeekAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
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
        CType(Me.TxtTotalall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtDocdateline.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDocdateline.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDocday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDocday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlSeekarinvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekarinvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSeekAmount, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LbArname.Location = New System.Drawing.Point(381, 61)
        Me.LbArname.Name = "LbArname"
        Me.LbArname.Size = New System.Drawing.Size(20, 13)
        Me.LbArname.TabIndex = 73
        Me.LbArname.Text = "ชื่อ"
        '
        'TxtArname
        '
        Me.TxtArname.Location = New System.Drawing.Point(480, 58)
        Me.TxtArname.MaxLength = 150
        Me.TxtArname.Name = "TxtArname"
        Me.TxtArname.Size = New System.Drawing.Size(508, 20)
        Me.TxtArname.TabIndex = 5
        '
        'LbAraddr
        '
        Me.LbAraddr.AutoSize = True
        Me.LbAraddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAraddr.Location = New System.Drawing.Point(9, 87)
        Me.LbAraddr.Name = "LbAraddr"
        Me.LbAraddr.Size = New System.Drawing.Size(27, 13)
        Me.LbAraddr.TabIndex = 75
        Me.LbAraddr.Text = "ที่อยู่"
        '
        'TxtAraddr1
        '
        Me.TxtAraddr1.Location = New System.Drawing.Point(96, 84)
        Me.TxtAraddr1.MaxLength = 100
        Me.TxtAraddr1.Name = "TxtAraddr1"
        Me.TxtAraddr1.Size = New System.Drawing.Size(378, 20)
        Me.TxtAraddr1.TabIndex = 6
        '
        'TxtAraddr2
        '
        Me.TxtAraddr2.Location = New System.Drawing.Point(480, 84)
        Me.TxtAraddr2.MaxLength = 100
        Me.TxtAraddr2.Name = "TxtAraddr2"
        Me.TxtAraddr2.Size = New System.Drawing.Size(508, 20)
        Me.TxtAraddr2.TabIndex = 7
        '
        'TxtArtel
        '
        Me.TxtArtel.Location = New System.Drawing.Point(96, 110)
        Me.TxtArtel.MaxLength = 100
        Me.TxtArtel.Name = "TxtArtel"
        Me.TxtArtel.Size = New System.Drawing.Size(291, 20)
        Me.TxtArtel.TabIndex = 8
        '
        'LbAptel
        '
        Me.LbAptel.AutoSize = True
        Me.LbAptel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAptel.Location = New System.Drawing.Point(9, 113)
        Me.LbAptel.Name = "LbAptel"
        Me.LbAptel.Size = New System.Drawing.Size(48, 13)
        Me.LbAptel.TabIndex = 79
        Me.LbAptel.Text = "โทรศัพท์"
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(12, 188)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpStatus, Me.RpTotalcredit, Me.RpTotaladd, Me.RpTotalreduce, Me.RpTotalpayment, Me.RpTotalmoney, Me.RpDateline, Me.RpDays, Me.RpTaxdoc, Me.RpRefdoc})
        Me.GridControl.Size = New System.Drawing.Size(976, 560)
        Me.GridControl.TabIndex = 14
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Days, Me.Times, Me.Refdoc, Me.Taxdoc, Me.Dateline, Me.Part, Me.Totalmoney, Me.Totalpayment, Me.Totalreduce, Me.Totaladd, Me.Totalcredit})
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
        Me.Days.OptionsColumn.AllowEdit = False
        Me.Days.OptionsColumn.AllowFocus = False
        Me.Days.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Days.OptionsFilter.AllowAutoFilter = False
        Me.Days.OptionsFilter.AllowFilter = False
        Me.Days.Visible = True
        Me.Days.VisibleIndex = 3
        Me.Days.Width = 74
        '
        'RpDays
        '
        Me.RpDays.AutoHeight = False
        Me.RpDays.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpDays.Name = "RpDays"
        Me.RpDays.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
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
        Me.Refdoc.OptionsColumn.AllowEdit = False
        Me.Refdoc.OptionsColumn.AllowFocus = False
        Me.Refdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Refdoc.OptionsFilter.AllowAutoFilter = False
        Me.Refdoc.OptionsFilter.AllowFilter = False
        Me.Refdoc.Visible = True
        Me.Refdoc.VisibleIndex = 1
        Me.Refdoc.Width = 67
        '
        'RpRefdoc
        '
        Me.RpRefdoc.AutoHeight = False
        Me.RpRefdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpRefdoc.Name = "RpRefdoc"
        '
        'Taxdoc
        '
        Me.Taxdoc.Caption = "เลขที่ใบเสร็จ"
        Me.Taxdoc.ColumnEdit = Me.RpTaxdoc
        Me.Taxdoc.FieldName = "Taxdoc"
        Me.Taxdoc.Name = "Taxdoc"
        Me.Taxdoc.OptionsColumn.AllowEdit = False
        Me.Taxdoc.OptionsColumn.AllowFocus = False
        Me.Taxdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Taxdoc.OptionsFilter.AllowAutoFilter = False
        Me.Taxdoc.OptionsFilter.AllowFilter = False
        Me.Taxdoc.Visible = True
        Me.Taxdoc.VisibleIndex = 2
        Me.Taxdoc.Width = 74
        '
        'RpTaxdoc
        '
        Me.RpTaxdoc.AutoHeight = False
        Me.RpTaxdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpTaxdoc.Name = "RpTaxdoc"
        '
        'Dateline
        '
        Me.Dateline.Caption = "กำหนดชำระ"
        Me.Dateline.ColumnEdit = Me.RpDateline
        Me.Dateline.FieldName = "Dateline"
        Me.Dateline.Name = "Dateline"
        Me.Dateline.OptionsColumn.AllowEdit = False
        Me.Dateline.OptionsColumn.AllowFocus = False
        Me.Dateline.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Dateline.OptionsFilter.AllowAutoFilter = False
        Me.Dateline.OptionsFilter.AllowFilter = False
        Me.Dateline.Visible = True
        Me.Dateline.VisibleIndex = 0
        Me.Dateline.Width = 80
        '
        'RpDateline
        '
        Me.RpDateline.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpDateline.AutoHeight = False
        Me.RpDateline.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpDateline.Name = "RpDateline"
        Me.RpDateline.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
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
        Me.Part.VisibleIndex = 4
        Me.Part.Width = 147
        '
        'Totalmoney
        '
        Me.Totalmoney.Caption = "ยอดหนี้"
        Me.Totalmoney.ColumnEdit = Me.RpTotalmoney
        Me.Totalmoney.DisplayFormat.FormatString = "n2"
        Me.Totalmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalmoney.FieldName = "Totalmoney"
        Me.Totalmoney.Name = "Totalmoney"
        Me.Totalmoney.OptionsColumn.AllowEdit = False
        Me.Totalmoney.OptionsColumn.AllowFocus = False
        Me.Totalmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalmoney.OptionsFilter.AllowAutoFilter = False
        Me.Totalmoney.OptionsFilter.AllowFilter = False
        Me.Totalmoney.Visible = True
        Me.Totalmoney.VisibleIndex = 5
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
        Me.Totalpayment.OptionsColumn.AllowEdit = False
        Me.Totalpayment.OptionsColumn.AllowFocus = False
        Me.Totalpayment.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalpayment.OptionsFilter.AllowAutoFilter = False
        Me.Totalpayment.OptionsFilter.AllowFilter = False
        Me.Totalpayment.Visible = True
        Me.Totalpayment.VisibleIndex = 6
        Me.Totalpayment.Width = 59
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
        Me.Totalreduce.OptionsColumn.AllowEdit = False
        Me.Totalreduce.OptionsColumn.AllowFocus = False
        Me.Totalreduce.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalreduce.OptionsFilter.AllowAutoFilter = False
        Me.Totalreduce.OptionsFilter.AllowFilter = False
        Me.Totalreduce.Visible = True
        Me.Totalreduce.VisibleIndex = 7
        Me.Totalreduce.Width = 58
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
        Me.Totaladd.OptionsColumn.AllowEdit = False
        Me.Totaladd.OptionsColumn.AllowFocus = False
        Me.Totaladd.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totaladd.OptionsFilter.AllowAutoFilter = False
        Me.Totaladd.OptionsFilter.AllowFilter = False
        Me.Totaladd.Visible = True
        Me.Totaladd.VisibleIndex = 8
        Me.Totaladd.Width = 56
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
        Me.Totalcredit.OptionsColumn.AllowEdit = False
        Me.Totalcredit.OptionsColumn.AllowFocus = False
        Me.Totalcredit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalcredit.OptionsFilter.AllowAutoFilter = False
        Me.Totalcredit.OptionsFilter.AllowFilter = False
        Me.Totalcredit.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Totalcredit.Visible = True
        Me.Totalcredit.VisibleIndex = 9
        Me.Totalcredit.Width = 68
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
        'RpStatus
        '
        Me.RpStatus.AutoHeight = False
        Me.RpStatus.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpStatus.Items.AddRange(New Object() {"X = ปกติ", "C = ยกเลิก"})
        Me.RpStatus.Name = "RpStatus"
        Me.RpStatus.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'LbTotalreducepercent
        '
        Me.LbTotalreducepercent.AutoSize = True
        Me.LbTotalreducepercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalreducepercent.Location = New System.Drawing.Point(796, 759)
        Me.LbTotalreducepercent.Name = "LbTotalreducepercent"
        Me.LbTotalreducepercent.Size = New System.Drawing.Size(55, 13)
        Me.LbTotalreducepercent.TabIndex = 83
        Me.LbTotalreducepercent.Text = "รวมคงค้าง"
        Me.LbTotalreducepercent.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotalall
        '
        Me.TxtTotalall.Location = New System.Drawing.Point(857, 756)
        Me.TxtTotalall.Name = "TxtTotalall"
        Me.TxtTotalall.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.TxtTotalall.Properties.Appearance.Options.UseForeColor = True
        Me.TxtTotalall.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalall.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotalall.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalall.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalall.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalall.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalall.Properties.Mask.EditMask = "n2"
        Me.TxtTotalall.Properties.ReadOnly = True
        Me.TxtTotalall.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotalall.TabIndex = 15
        Me.TxtTotalall.TabStop = False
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
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.BtnAddcard)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.LbArbranchcode)
        Me.TabPage1.Controls.Add(Me.LbArtaxid)
        Me.TabPage1.Controls.Add(Me.TxtArbranchcode)
        Me.TabPage1.Controls.Add(Me.TxtArtaxid)
        Me.TabPage1.Controls.Add(Me.LbDocdateline)
        Me.TabPage1.Controls.Add(Me.TxtDocdateline)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.LbDocday)
        Me.TabPage1.Controls.Add(Me.TxtDocday)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.Lbemail)
        Me.TabPage1.Controls.Add(Me.TxtAremail)
        Me.TabPage1.Controls.Add(Me.LbApfax)
        Me.TabPage1.Controls.Add(Me.TxtArfax)
        Me.TabPage1.Controls.Add(Me.LbArtitle)
        Me.TabPage1.Controls.Add(Me.TxtArtitle)
        Me.TabPage1.Controls.Add(Me.TxtArcode)
        Me.TabPage1.Controls.Add(Me.LbArcode)
        Me.TabPage1.Controls.Add(Me.BtnSeekArcode)
        Me.TabPage1.Controls.Add(Me.TxtTotalall)
        Me.TabPage1.Controls.Add(Me.LbTotalreducepercent)
        Me.TabPage1.Controls.Add(Me.LbArname)
        Me.TabPage1.Controls.Add(Me.TxtArname)
        Me.TabPage1.Controls.Add(Me.LbAraddr)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtAraddr1)
        Me.TabPage1.Controls.Add(Me.TxtAraddr2)
        Me.TabPage1.Controls.Add(Me.TxtArtel)
        Me.TabPage1.Controls.Add(Me.LbAptel)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลการ์ดลูกหนี้"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(96, 162)
        Me.TxtComments.MaxLength = 255
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(770, 20)
        Me.TxtComments.TabIndex = 13
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(9, 165)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 318
        Me.LbComments.Text = "หมายเหตุ"
        '
        'BtnAddcard
        '
        Me.BtnAddcard.Image = CType(resources.GetObject("BtnAddcard.Image"), System.Drawing.Image)
        Me.BtnAddcard.Location = New System.Drawing.Point(872, 135)
        Me.BtnAddcard.Name = "BtnAddcard"
        Me.BtnAddcard.Size = New System.Drawing.Size(116, 47)
        Me.BtnAddcard.TabIndex = 316
        Me.BtnAddcard.TabStop = False
        Me.BtnAddcard.UseVisualStyleBackColor = True
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(12, 754)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 315
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'LbArbranchcode
        '
        Me.LbArbranchcode.AutoSize = True
        Me.LbArbranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArbranchcode.Location = New System.Drawing.Point(426, 139)
        Me.LbArbranchcode.Name = "LbArbranchcode"
        Me.LbArbranchcode.Size = New System.Drawing.Size(48, 13)
        Me.LbArbranchcode.TabIndex = 314
        Me.LbArbranchcode.Text = "รหัสสาขา"
        '
        'LbArtaxid
        '
        Me.LbArtaxid.AutoSize = True
        Me.LbArtaxid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtaxid.Location = New System.Drawing.Point(9, 139)
        Me.LbArtaxid.Name = "LbArtaxid"
        Me.LbArtaxid.Size = New System.Drawing.Size(66, 13)
        Me.LbArtaxid.TabIndex = 313
        Me.LbArtaxid.Text = "เลขประจำตัว"
        '
        'TxtArbranchcode
        '
        Me.TxtArbranchcode.Location = New System.Drawing.Point(480, 136)
        Me.TxtArbranchcode.MaxLength = 30
        Me.TxtArbranchcode.Name = "TxtArbranchcode"
        Me.TxtArbranchcode.Size = New System.Drawing.Size(386, 20)
        Me.TxtArbranchcode.TabIndex = 12
        '
        'TxtArtaxid
        '
        Me.TxtArtaxid.Location = New System.Drawing.Point(96, 136)
        Me.TxtArtaxid.MaxLength = 30
        Me.TxtArtaxid.Name = "TxtArtaxid"
        Me.TxtArtaxid.Size = New System.Drawing.Size(291, 20)
        Me.TxtArtaxid.TabIndex = 11
        '
        'LbDocdateline
        '
        Me.LbDocdateline.AutoSize = True
        Me.LbDocdateline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocdateline.Location = New System.Drawing.Point(381, 35)
        Me.LbDocdateline.Name = "LbDocdateline"
        Me.LbDocdateline.Size = New System.Drawing.Size(84, 13)
        Me.LbDocdateline.TabIndex = 310
        Me.LbDocdateline.Text = "ครบกำหนดชำระ"
        '
        'TxtDocdateline
        '
        Me.TxtDocdateline.EditValue = Nothing
        Me.TxtDocdateline.Location = New System.Drawing.Point(480, 32)
        Me.TxtDocdateline.Name = "TxtDocdateline"
        Me.TxtDocdateline.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDocdateline.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDocdateline.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDocdateline.Size = New System.Drawing.Size(134, 20)
        Me.TxtDocdateline.TabIndex = 3
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(292, 4)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 308
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbDocday
        '
        Me.LbDocday.AutoSize = True
        Me.LbDocday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocday.Location = New System.Drawing.Point(381, 9)
        Me.LbDocday.Name = "LbDocday"
        Me.LbDocday.Size = New System.Drawing.Size(28, 13)
        Me.LbDocday.TabIndex = 307
        Me.LbDocday.Text = "วันที่"
        '
        'TxtDocday
        '
        Me.TxtDocday.EditValue = Nothing
        Me.TxtDocday.Location = New System.Drawing.Point(480, 6)
        Me.TxtDocday.Name = "TxtDocday"
        Me.TxtDocday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDocday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDocday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDocday.Size = New System.Drawing.Size(134, 20)
        Me.TxtDocday.TabIndex = 1
        '
        'TxtDocno
        '
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.Location = New System.Drawing.Point(96, 6)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(157, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'LbDocno
        '
        Me.LbDocno.AutoSize = True
        Me.LbDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocno.Location = New System.Drawing.Point(9, 9)
        Me.LbDocno.Name = "LbDocno"
        Me.LbDocno.Size = New System.Drawing.Size(66, 13)
        Me.LbDocno.TabIndex = 305
        Me.LbDocno.Text = "เลขที่เอกสาร"
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(259, 4)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 304
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'Lbemail
        '
        Me.Lbemail.AutoSize = True
        Me.Lbemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Lbemail.Location = New System.Drawing.Point(691, 113)
        Me.Lbemail.Name = "Lbemail"
        Me.Lbemail.Size = New System.Drawing.Size(36, 13)
        Me.Lbemail.TabIndex = 148
        Me.Lbemail.Text = "E-Mail"
        Me.Lbemail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtAremail
        '
        Me.TxtAremail.Location = New System.Drawing.Point(733, 110)
        Me.TxtAremail.MaxLength = 150
        Me.TxtAremail.Name = "TxtAremail"
        Me.TxtAremail.Size = New System.Drawing.Size(255, 20)
        Me.TxtAremail.TabIndex = 10
        '
        'LbApfax
        '
        Me.LbApfax.AutoSize = True
        Me.LbApfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApfax.Location = New System.Drawing.Point(426, 113)
        Me.LbApfax.Name = "LbApfax"
        Me.LbApfax.Size = New System.Drawing.Size(37, 13)
        Me.LbApfax.TabIndex = 146
        Me.LbApfax.Text = "แฟกซ์"
        Me.LbApfax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtArfax
        '
        Me.TxtArfax.Location = New System.Drawing.Point(480, 110)
        Me.TxtArfax.MaxLength = 100
        Me.TxtArfax.Name = "TxtArfax"
        Me.TxtArfax.Size = New System.Drawing.Size(205, 20)
        Me.TxtArfax.TabIndex = 9
        '
        'LbArtitle
        '
        Me.LbArtitle.AutoSize = True
        Me.LbArtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtitle.Location = New System.Drawing.Point(9, 61)
        Me.LbArtitle.Name = "LbArtitle"
        Me.LbArtitle.Size = New System.Drawing.Size(65, 13)
        Me.LbArtitle.TabIndex = 98
        Me.LbArtitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtArtitle
        '
        Me.TxtArtitle.Location = New System.Drawing.Point(96, 58)
        Me.TxtArtitle.MaxLength = 50
        Me.TxtArtitle.Name = "TxtArtitle"
        Me.TxtArtitle.Size = New System.Drawing.Size(190, 20)
        Me.TxtArtitle.TabIndex = 4
        '
        'TxtArcode
        '
        Me.TxtArcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcode.Location = New System.Drawing.Point(96, 32)
        Me.TxtArcode.MaxLength = 30
        Me.TxtArcode.Name = "TxtArcode"
        Me.TxtArcode.Size = New System.Drawing.Size(157, 20)
        Me.TxtArcode.TabIndex = 2
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.Location = New System.Drawing.Point(9, 35)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(54, 13)
        Me.LbArcode.TabIndex = 91
        Me.LbArcode.Text = "รหัสลูกหนี้"
        '
        'BtnSeekArcode
        '
        Me.BtnSeekArcode.Image = CType(resources.GetObject("BtnSeekArcode.Image"), System.Drawing.Image)
        Me.BtnSeekArcode.Location = New System.Drawing.Point(259, 30)
        Me.BtnSeekArcode.Name = "BtnSeekArcode"
        Me.BtnSeekArcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekArcode.TabIndex = 90
        Me.BtnSeekArcode.TabStop = False
        Me.BtnSeekArcode.UseVisualStyleBackColor = True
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
        Me.TabControlFHD.TabIndex = 10
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.TxtEndday)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.TxtBeginday)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekarinvoice)
        Me.TabPage4.Controls.Add(Me.TxtSeekarinvoice)
        Me.TabPage4.Controls.Add(Me.GridControlSeekarinvoice)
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
        Me.BtnCleartext.Location = New System.Drawing.Point(613, 11)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 122
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(153, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "ถึง"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = Nothing
        Me.TxtEndday.Location = New System.Drawing.Point(187, 13)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtEndday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtEndday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtEndday.Size = New System.Drawing.Size(110, 20)
        Me.TxtEndday.TabIndex = 120
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 119
        Me.Label1.Text = "วันที่"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtBeginday
        '
        Me.TxtBeginday.EditValue = Nothing
        Me.TxtBeginday.Location = New System.Drawing.Point(37, 13)
        Me.TxtBeginday.Name = "TxtBeginday"
        Me.TxtBeginday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtBeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBeginday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtBeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtBeginday.Size = New System.Drawing.Size(110, 20)
        Me.TxtBeginday.TabIndex = 118
        '
        'LbSeektopic
        '
        Me.LbSeektopic.AutoSize = True
        Me.LbSeektopic.Location = New System.Drawing.Point(303, 16)
        Me.LbSeektopic.Name = "LbSeektopic"
        Me.LbSeektopic.Size = New System.Drawing.Size(61, 13)
        Me.LbSeektopic.TabIndex = 117
        Me.LbSeektopic.Text = "รายละเอียด"
        '
        'BtnSeekarinvoice
        '
        Me.BtnSeekarinvoice.Image = CType(resources.GetObject("BtnSeekarinvoice.Image"), System.Drawing.Image)
        Me.BtnSeekarinvoice.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekarinvoice.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekarinvoice.Name = "BtnSeekarinvoice"
        Me.BtnSeekarinvoice.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekarinvoice.TabIndex = 116
        Me.BtnSeekarinvoice.Text = "ค้น (F7)"
        Me.BtnSeekarinvoice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekarinvoice.UseVisualStyleBackColor = True
        '
        'TxtSeekarinvoice
        '
        Me.TxtSeekarinvoice.Location = New System.Drawing.Point(370, 13)
        Me.TxtSeekarinvoice.MaxLength = 200
        Me.TxtSeekarinvoice.Name = "TxtSeekarinvoice"
        Me.TxtSeekarinvoice.Size = New System.Drawing.Size(237, 20)
        Me.TxtSeekarinvoice.TabIndex = 115
        '
        'GridControlSeekarinvoice
        '
        Me.GridControlSeekarinvoice.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekarinvoice.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekarinvoice.MainView = Me.GridViewSeekarinvoice
        Me.GridControlSeekarinvoice.Name = "GridControlSeekarinvoice"
        Me.GridControlSeekarinvoice.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpSeekAmount})
        Me.GridControlSeekarinvoice.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekarinvoice.TabIndex = 114
        Me.GridControlSeekarinvoice.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekarinvoice})
        '
        'GridViewSeekarinvoice
        '
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekarinvoice.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekarinvoice.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarinvoice.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekarinvoice.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarinvoice.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarinvoice.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarinvoice.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarinvoice.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekarinvoice.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekarinvoice.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekarinvoice.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekarinvoice.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekarinvoice.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekarinvoice.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarinvoice.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekarinvoice.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarinvoice.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarinvoice.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarinvoice.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarinvoice.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarinvoice.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarinvoice.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekarinvoice.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekarinvoice.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekarinvoice.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Docday, Me.Docno, Me.Arname, Me.Totalall})
        Me.GridViewSeekarinvoice.GridControl = Me.GridControlSeekarinvoice
        Me.GridViewSeekarinvoice.Name = "GridViewSeekarinvoice"
        Me.GridViewSeekarinvoice.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekarinvoice.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekarinvoice.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekarinvoice.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekarinvoice.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekarinvoice.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekarinvoice.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekarinvoice.OptionsView.ShowIndicator = False
        Me.GridViewSeekarinvoice.PaintStyleName = "Office2003"
        '
        'Docday
        '
        Me.Docday.Caption = "วันที่"
        Me.Docday.FieldName = "Docday"
        Me.Docday.Name = "Docday"
        Me.Docday.OptionsColumn.AllowEdit = False
        Me.Docday.OptionsColumn.AllowFocus = False
        Me.Docday.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Docday.OptionsFilter.AllowAutoFilter = False
        Me.Docday.OptionsFilter.AllowFilter = False
        Me.Docday.Visible = True
        Me.Docday.VisibleIndex = 0
        Me.Docday.Width = 128
        '
        'Docno
        '
        Me.Docno.Caption = "เลขที่เอกสาร"
        Me.Docno.FieldName = "Docno"
        Me.Docno.Name = "Docno"
        Me.Docno.OptionsColumn.AllowEdit = False
        Me.Docno.OptionsColumn.AllowFocus = False
        Me.Docno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Docno.OptionsFilter.AllowAutoFilter = False
        Me.Docno.OptionsFilter.AllowFilter = False
        Me.Docno.Visible = True
        Me.Docno.VisibleIndex = 1
        Me.Docno.Width = 140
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
        Me.Arname.VisibleIndex = 2
        Me.Arname.Width = 329
        '
        'Totalall
        '
        Me.Totalall.Caption = "รวมคงค้าง"
        Me.Totalall.ColumnEdit = Me.RpSeekAmount
        Me.Totalall.DisplayFormat.FormatString = "n2"
        Me.Totalall.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalall.FieldName = "Totalall"
        Me.Totalall.Name = "Totalall"
        Me.Totalall.OptionsColumn.AllowEdit = False
        Me.Totalall.OptionsColumn.AllowFocus = False
        Me.Totalall.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalall.OptionsFilter.AllowAutoFilter = False
        Me.Totalall.OptionsFilter.AllowFilter = False
        Me.Totalall.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Totalremain", "n2")})
        Me.Totalall.Visible = True
        Me.Totalall.VisibleIndex = 3
        Me.Totalall.Width = 116
        '
        'RpSeekAmount
        '
        Me.RpSeekAmount.AutoHeight = False
        Me.RpSeekAmount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpSeekAmount.Name = "RpSeekAmount"
        '
        'Frm_arinvoice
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
        Me.Name = "Frm_arinvoice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกใบแจ้งหนี้"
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
        CType(Me.TxtTotalall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtDocdateline.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDocdateline.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDocday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDocday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlSeekarinvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekarinvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSeekAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
