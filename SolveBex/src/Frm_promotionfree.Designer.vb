Partial Class Frm_promotionfree
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_promotionfree))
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
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbStcode = New System.Windows.Forms.Label()
        Me.GridControlStcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewStcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpStcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Stdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stgroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Usecount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpUscount = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Stcut = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locationcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpLocationcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Cuttype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Costtype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SNtype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stminus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpQuan = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Stquan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Sumcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpSumcost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpSN = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpReduceitemmoney = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.BtnDeleteitemSt = New System.Windows.Forms.Button()
        Me.BtnAditemSt = New System.Windows.Forms.Button()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.ComboPromotionexp = New System.Windows.Forms.ComboBox()
        Me.ComboProformember = New System.Windows.Forms.ComboBox()
        Me.BtnDeleteitem = New System.Windows.Forms.Button()
        Me.BtnAditem = New System.Windows.Forms.Button()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Procode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpProcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Prodes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Procalc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpProcalc = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Provalue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpProvalue = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Profreeby = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpProfreeby = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RpMapriceA = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpProreduce = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpSetreducemoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpFreequan = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpMapriceE = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpMacut = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.LbProformember = New System.Windows.Forms.Label()
        Me.LbProtype = New System.Windows.Forms.Label()
        Me.TxtProcondition3 = New System.Windows.Forms.TextBox()
        Me.ComboProtype = New System.Windows.Forms.ComboBox()
        Me.TxtProcondition2 = New System.Windows.Forms.TextBox()
        Me.TxtPromotiondes = New System.Windows.Forms.TextBox()
        Me.LbProcondition = New System.Windows.Forms.Label()
        Me.LbPromotionexp = New System.Windows.Forms.Label()
        Me.TxtProcondition1 = New System.Windows.Forms.TextBox()
        Me.TxtPromotioncode = New System.Windows.Forms.TextBox()
        Me.TxtProendday = New DevExpress.XtraEditors.DateEdit()
        Me.LbPromotiondes = New System.Windows.Forms.Label()
        Me.LbProendday = New System.Windows.Forms.Label()
        Me.LbProbeginday = New System.Windows.Forms.Label()
        Me.LbPromotioncode = New System.Windows.Forms.Label()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.TxtProbeginday = New DevExpress.XtraEditors.DateEdit()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridControlStcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewStcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpStcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpUscount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpLocationcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSumcost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpProcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpProcalc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpProvalue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpProfreeby, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpProreduce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSetreducemoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpFreequan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMacut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtProendday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtProendday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtProbeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtProbeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripDel, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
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
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl.TabIndex = 113
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LbStcode)
        Me.TabPage1.Controls.Add(Me.GridControlStcode)
        Me.TabPage1.Controls.Add(Me.BtnDeleteitemSt)
        Me.TabPage1.Controls.Add(Me.BtnAditemSt)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.ComboPromotionexp)
        Me.TabPage1.Controls.Add(Me.ComboProformember)
        Me.TabPage1.Controls.Add(Me.BtnDeleteitem)
        Me.TabPage1.Controls.Add(Me.BtnAditem)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.LbProformember)
        Me.TabPage1.Controls.Add(Me.LbProtype)
        Me.TabPage1.Controls.Add(Me.TxtProcondition3)
        Me.TabPage1.Controls.Add(Me.ComboProtype)
        Me.TabPage1.Controls.Add(Me.TxtProcondition2)
        Me.TabPage1.Controls.Add(Me.TxtPromotiondes)
        Me.TabPage1.Controls.Add(Me.LbProcondition)
        Me.TabPage1.Controls.Add(Me.LbPromotionexp)
        Me.TabPage1.Controls.Add(Me.TxtProcondition1)
        Me.TabPage1.Controls.Add(Me.TxtPromotioncode)
        Me.TabPage1.Controls.Add(Me.TxtProendday)
        Me.TabPage1.Controls.Add(Me.LbPromotiondes)
        Me.TabPage1.Controls.Add(Me.LbProendday)
        Me.TabPage1.Controls.Add(Me.LbProbeginday)
        Me.TabPage1.Controls.Add(Me.LbPromotioncode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtProbeginday)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลโปรโมชั่นแถม"
        '
        'LbStcode
        '
        Me.LbStcode.AutoSize = True
        Me.LbStcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcode.ForeColor = System.Drawing.Color.Blue
        Me.LbStcode.Location = New System.Drawing.Point(14, 300)
        Me.LbStcode.Name = "LbStcode"
        Me.LbStcode.Size = New System.Drawing.Size(62, 13)
        Me.LbStcode.TabIndex = 118
        Me.LbStcode.Text = "สินค้าที่แถม"
        '
        'GridControlStcode
        '
        Me.GridControlStcode.Location = New System.Drawing.Point(8, 323)
        Me.GridControlStcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlStcode.MainView = Me.GridViewStcode
        Me.GridControlStcode.Name = "GridControlStcode"
        Me.GridControlStcode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpStcode, Me.RpSN, Me.RpReduceitemmoney, Me.RpLocationcode, Me.RpUscount, Me.RpQuan, Me.RpCost, Me.RpAmount, Me.RpSumcost})
        Me.GridControlStcode.Size = New System.Drawing.Size(980, 160)
        Me.GridControlStcode.TabIndex = 117
        Me.GridControlStcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewStcode})
        '
        'GridViewStcode
        '
        Me.GridViewStcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewStcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewStcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewStcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewStcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewStcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewStcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewStcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewStcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Stcode, Me.Stdes, Me.Stgroupcode, Me.Stitem, Me.Usecount, Me.Stcut, Me.Locationcode, Me.Cuttype, Me.Costtype, Me.SNtype, Me.Stminus, Me.Quan, Me.Stquan, Me.Cost, Me.Sumcost})
        Me.GridViewStcode.GridControl = Me.GridControlStcode
        Me.GridViewStcode.Name = "GridViewStcode"
        Me.GridViewStcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewStcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewStcode.OptionsCustomization.AllowGroup = False
        Me.GridViewStcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewStcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewStcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewStcode.OptionsView.ShowGroupPanel = False
        Me.GridViewStcode.OptionsView.ShowIndicator = False
        Me.GridViewStcode.PaintStyleName = "Office2003"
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
        Me.Stcode.ColumnEdit = Me.RpStcode
        Me.Stcode.FieldName = "Stcode"
        Me.Stcode.Name = "Stcode"
        Me.Stcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stcode.OptionsFilter.AllowAutoFilter = False
        Me.Stcode.OptionsFilter.AllowFilter = False
        Me.Stcode.Visible = True
        Me.Stcode.VisibleIndex = 0
        Me.Stcode.Width = 124
        '
        'RpStcode
        '
        Me.RpStcode.AutoHeight = False
        Me.RpStcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpStcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpStcode.Name = "RpStcode"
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
        Me.Stdes.Width = 281
        '
        'Stgroupcode
        '
        Me.Stgroupcode.Caption = "กลุ่มสินค้า"
        Me.Stgroupcode.FieldName = "Stgroupcode"
        Me.Stgroupcode.Name = "Stgroupcode"
        Me.Stgroupcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stgroupcode.OptionsFilter.AllowAutoFilter = False
        Me.Stgroupcode.OptionsFilter.AllowFilter = False
        Me.Stgroupcode.Width = 67
        '
        'Stitem
        '
        Me.Stitem.Caption = "รหัสหน่วยนับ"
        Me.Stitem.FieldName = "Stitem"
        Me.Stitem.Name = "Stitem"
        Me.Stitem.Width = 40
        '
        'Usecount
        '
        Me.Usecount.Caption = "หน่วยนับ"
        Me.Usecount.ColumnEdit = Me.RpUscount
        Me.Usecount.FieldName = "Usecount"
        Me.Usecount.Name = "Usecount"
        Me.Usecount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Usecount.OptionsFilter.AllowAutoFilter = False
        Me.Usecount.OptionsFilter.AllowFilter = False
        Me.Usecount.Visible = True
        Me.Usecount.VisibleIndex = 2
        Me.Usecount.Width = 90
        '
        'RpUscount
        '
        Me.RpUscount.AutoHeight = False
        Me.RpUscount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpUscount.Name = "RpUscount"
        Me.RpUscount.ReadOnly = True
        '
        'Stcut
        '
        Me.Stcut.Caption = "อัตราการตัด"
        Me.Stcut.FieldName = "Stcut"
        Me.Stcut.Name = "Stcut"
        Me.Stcut.Width = 40
        '
        'Locationcode
        '
        Me.Locationcode.Caption = "รหัสคลัง"
        Me.Locationcode.ColumnEdit = Me.RpLocationcode
        Me.Locationcode.FieldName = "Locationcode"
        Me.Locationcode.Name = "Locationcode"
        Me.Locationcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Locationcode.OptionsFilter.AllowAutoFilter = False
        Me.Locationcode.OptionsFilter.AllowFilter = False
        Me.Locationcode.Visible = True
        Me.Locationcode.VisibleIndex = 3
        Me.Locationcode.Width = 82
        '
        'RpLocationcode
        '
        Me.RpLocationcode.AutoHeight = False
        Me.RpLocationcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpLocationcode.Name = "RpLocationcode"
        Me.RpLocationcode.ReadOnly = True
        '
        'Cuttype
        '
        Me.Cuttype.Caption = "ตัดสต๊อก"
        Me.Cuttype.FieldName = "Cuttype"
        Me.Cuttype.Name = "Cuttype"
        '
        'Costtype
        '
        Me.Costtype.Caption = "ชนิดต้นทุน"
        Me.Costtype.FieldName = "Costtype"
        Me.Costtype.Name = "Costtype"
        Me.Costtype.Width = 40
        '
        'SNtype
        '
        Me.SNtype.Caption = "S/N"
        Me.SNtype.FieldName = "SNtype"
        Me.SNtype.Name = "SNtype"
        Me.SNtype.Width = 40
        '
        'Stminus
        '
        Me.Stminus.Caption = "สินค้าติดลบ"
        Me.Stminus.FieldName = "Stminus"
        Me.Stminus.Name = "Stminus"
        Me.Stminus.Width = 40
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
        Me.Quan.VisibleIndex = 4
        Me.Quan.Width = 65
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
        'Stquan
        '
        Me.Stquan.Caption = "นำเข้าสต๊อก"
        Me.Stquan.FieldName = "Stquan"
        Me.Stquan.Name = "Stquan"
        '
        'Cost
        '
        Me.Cost.Caption = "ราคาทุน/@"
        Me.Cost.ColumnEdit = Me.RpCost
        Me.Cost.DisplayFormat.FormatString = "n2"
        Me.Cost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Cost.FieldName = "Cost"
        Me.Cost.Name = "Cost"
        Me.Cost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Cost.OptionsFilter.AllowAutoFilter = False
        Me.Cost.OptionsFilter.AllowFilter = False
        Me.Cost.Visible = True
        Me.Cost.VisibleIndex = 5
        Me.Cost.Width = 89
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
        'Sumcost
        '
        Me.Sumcost.Caption = "รวมทุน"
        Me.Sumcost.ColumnEdit = Me.RpSumcost
        Me.Sumcost.FieldName = "Sumcost"
        Me.Sumcost.Name = "Sumcost"
        Me.Sumcost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Sumcost.OptionsFilter.AllowAutoFilter = False
        Me.Sumcost.OptionsFilter.AllowFilter = False
        Me.Sumcost.Visible = True
        Me.Sumcost.VisibleIndex = 6
        Me.Sumcost.Width = 107
        '
        'RpSumcost
        '
        Me.RpSumcost.AutoHeight = False
        Me.RpSumcost.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpSumcost.DisplayFormat.FormatString = "n2"
        Me.RpSumcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpSumcost.EditFormat.FormatString = "n2"
        Me.RpSumcost.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpSumcost.Mask.EditMask = "n2"
        Me.RpSumcost.Name = "RpSumcost"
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
        'BtnDeleteitemSt
        '
        Me.BtnDeleteitemSt.ForeColor = System.Drawing.Color.Red
        Me.BtnDeleteitemSt.Location = New System.Drawing.Point(41, 489)
        Me.BtnDeleteitemSt.Name = "BtnDeleteitemSt"
        Me.BtnDeleteitemSt.Size = New System.Drawing.Size(27, 23)
        Me.BtnDeleteitemSt.TabIndex = 116
        Me.BtnDeleteitemSt.TabStop = False
        Me.BtnDeleteitemSt.Text = "-"
        Me.BtnDeleteitemSt.UseVisualStyleBackColor = True
        '
        'BtnAditemSt
        '
        Me.BtnAditemSt.ForeColor = System.Drawing.Color.Blue
        Me.BtnAditemSt.Location = New System.Drawing.Point(8, 489)
        Me.BtnAditemSt.Name = "BtnAditemSt"
        Me.BtnAditemSt.Size = New System.Drawing.Size(27, 23)
        Me.BtnAditemSt.TabIndex = 115
        Me.BtnAditemSt.TabStop = False
        Me.BtnAditemSt.Text = "+"
        Me.BtnAditemSt.UseVisualStyleBackColor = True
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(294, 10)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 113
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'ComboPromotionexp
        '
        Me.ComboPromotionexp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPromotionexp.FormattingEnabled = True
        Me.ComboPromotionexp.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboPromotionexp.Location = New System.Drawing.Point(131, 38)
        Me.ComboPromotionexp.Name = "ComboPromotionexp"
        Me.ComboPromotionexp.Size = New System.Drawing.Size(223, 21)
        Me.ComboPromotionexp.TabIndex = 2
        '
        'ComboProformember
        '
        Me.ComboProformember.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProformember.FormattingEnabled = True
        Me.ComboProformember.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboProformember.Location = New System.Drawing.Point(522, 38)
        Me.ComboProformember.Name = "ComboProformember"
        Me.ComboProformember.Size = New System.Drawing.Size(199, 21)
        Me.ComboProformember.TabIndex = 3
        '
        'BtnDeleteitem
        '
        Me.BtnDeleteitem.ForeColor = System.Drawing.Color.Red
        Me.BtnDeleteitem.Location = New System.Drawing.Point(41, 271)
        Me.BtnDeleteitem.Name = "BtnDeleteitem"
        Me.BtnDeleteitem.Size = New System.Drawing.Size(27, 23)
        Me.BtnDeleteitem.TabIndex = 98
        Me.BtnDeleteitem.TabStop = False
        Me.BtnDeleteitem.Text = "-"
        Me.BtnDeleteitem.UseVisualStyleBackColor = True
        '
        'BtnAditem
        '
        Me.BtnAditem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAditem.Location = New System.Drawing.Point(8, 271)
        Me.BtnAditem.Name = "BtnAditem"
        Me.BtnAditem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAditem.TabIndex = 97
        Me.BtnAditem.TabStop = False
        Me.BtnAditem.Text = "+"
        Me.BtnAditem.UseVisualStyleBackColor = True
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(522, 118)
        Me.TxtComments.MaxLength = 255
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(466, 20)
        Me.TxtComments.TabIndex = 10
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 149)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpMapriceA, Me.RpProreduce, Me.RpSetreducemoney, Me.RpFreequan, Me.RpMapriceE, Me.RpMacut, Me.RpProcode, Me.RpProfreeby, Me.RpProcalc, Me.RpProvalue})
        Me.GridControl.Size = New System.Drawing.Size(980, 116)
        Me.GridControl.TabIndex = 11
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView, Me.GridView1})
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Procode, Me.Prodes, Me.Procalc, Me.Provalue, Me.Profreeby})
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
        'Procode
        '
        Me.Procode.Caption = "รหัสสินค้า/รหัสกลุ่มสินค้า"
        Me.Procode.ColumnEdit = Me.RpProcode
        Me.Procode.FieldName = "Procode"
        Me.Procode.Name = "Procode"
        Me.Procode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Procode.OptionsFilter.AllowAutoFilter = False
        Me.Procode.OptionsFilter.AllowFilter = False
        Me.Procode.Visible = True
        Me.Procode.VisibleIndex = 0
        Me.Procode.Width = 132
        '
        'RpProcode
        '
        Me.RpProcode.AutoHeight = False
        Me.RpProcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpProcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpProcode.Name = "RpProcode"
        '
        'Prodes
        '
        Me.Prodes.Caption = "รายละเอียด"
        Me.Prodes.FieldName = "Prodes"
        Me.Prodes.Name = "Prodes"
        Me.Prodes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Prodes.OptionsFilter.AllowAutoFilter = False
        Me.Prodes.OptionsFilter.AllowFilter = False
        Me.Prodes.Visible = True
        Me.Prodes.VisibleIndex = 1
        Me.Prodes.Width = 194
        '
        'Procalc
        '
        Me.Procalc.Caption = "เงื่อนไขการคำนวณ"
        Me.Procalc.ColumnEdit = Me.RpProcalc
        Me.Procalc.DisplayFormat.FormatString = "n2"
        Me.Procalc.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Procalc.FieldName = "Procalc"
        Me.Procalc.Name = "Procalc"
        Me.Procalc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Procalc.OptionsFilter.AllowAutoFilter = False
        Me.Procalc.OptionsFilter.AllowFilter = False
        Me.Procalc.Visible = True
        Me.Procalc.VisibleIndex = 2
        Me.Procalc.Width = 129
        '
        'RpProcalc
        '
        Me.RpProcalc.AutoHeight = False
        Me.RpProcalc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpProcalc.Items.AddRange(New Object() {"1 = มูลค่าที่ซื้อ", "2 = จำนวนชิ้นที่ซื้อ"})
        Me.RpProcalc.Name = "RpProcalc"
        '
        'Provalue
        '
        Me.Provalue.Caption = "จ.น.หรือมูลค่าที่ซื้อ"
        Me.Provalue.ColumnEdit = Me.RpProvalue
        Me.Provalue.DisplayFormat.FormatString = "n2"
        Me.Provalue.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Provalue.FieldName = "Provalue"
        Me.Provalue.Name = "Provalue"
        Me.Provalue.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Provalue.OptionsFilter.AllowAutoFilter = False
        Me.Provalue.OptionsFilter.AllowFilter = False
        Me.Provalue.Visible = True
        Me.Provalue.VisibleIndex = 3
        Me.Provalue.Width = 131
        '
        'RpProvalue
        '
        Me.RpProvalue.AutoHeight = False
        Me.RpProvalue.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpProvalue.DisplayFormat.FormatString = "n2"
        Me.RpProvalue.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpProvalue.EditFormat.FormatString = "n2"
        Me.RpProvalue.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpProvalue.Mask.EditMask = "n2"
        Me.RpProvalue.Name = "RpProvalue"
        '
        'Profreeby
        '
        Me.Profreeby.Caption = "ชนิดการแถม"
        Me.Profreeby.ColumnEdit = Me.RpProfreeby
        Me.Profreeby.FieldName = "Profreeby"
        Me.Profreeby.Name = "Profreeby"
        Me.Profreeby.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Profreeby.OptionsFilter.AllowAutoFilter = False
        Me.Profreeby.OptionsFilter.AllowFilter = False
        Me.Profreeby.Visible = True
        Me.Profreeby.VisibleIndex = 4
        Me.Profreeby.Width = 121
        '
        'RpProfreeby
        '
        Me.RpProfreeby.AutoHeight = False
        Me.RpProfreeby.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpProfreeby.Items.AddRange(New Object() {"1 = ครั้งเดียว", "2 = ทุกครั้ง"})
        Me.RpProfreeby.Name = "RpProfreeby"
        '
        'RpMapriceA
        '
        Me.RpMapriceA.AutoHeight = False
        Me.RpMapriceA.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceA.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpMapriceA.DisplayFormat.FormatString = "n2"
        Me.RpMapriceA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceA.EditFormat.FormatString = "n2"
        Me.RpMapriceA.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceA.Mask.EditMask = "n2"
        Me.RpMapriceA.Name = "RpMapriceA"
        '
        'RpProreduce
        '
        Me.RpProreduce.AutoHeight = False
        Me.RpProreduce.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpProreduce.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpProreduce.DisplayFormat.FormatString = "n2"
        Me.RpProreduce.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpProreduce.EditFormat.FormatString = "n2"
        Me.RpProreduce.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpProreduce.Mask.EditMask = "n2"
        Me.RpProreduce.Name = "RpProreduce"
        '
        'RpSetreducemoney
        '
        Me.RpSetreducemoney.AutoHeight = False
        Me.RpSetreducemoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpSetreducemoney.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpSetreducemoney.DisplayFormat.FormatString = "n2"
        Me.RpSetreducemoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpSetreducemoney.EditFormat.FormatString = "n2"
        Me.RpSetreducemoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpSetreducemoney.Mask.EditMask = "n2"
        Me.RpSetreducemoney.Name = "RpSetreducemoney"
        '
        'RpFreequan
        '
        Me.RpFreequan.AutoHeight = False
        Me.RpFreequan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpFreequan.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpFreequan.DisplayFormat.FormatString = "n2"
        Me.RpFreequan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpFreequan.EditFormat.FormatString = "n2"
        Me.RpFreequan.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpFreequan.Mask.EditMask = "n2"
        Me.RpFreequan.Name = "RpFreequan"
        '
        'RpMapriceE
        '
        Me.RpMapriceE.AutoHeight = False
        Me.RpMapriceE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceE.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpMapriceE.DisplayFormat.FormatString = "n2"
        Me.RpMapriceE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceE.EditFormat.FormatString = "n2"
        Me.RpMapriceE.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceE.Mask.EditMask = "n2"
        Me.RpMapriceE.Name = "RpMapriceE"
        '
        'RpMacut
        '
        Me.RpMacut.AutoHeight = False
        Me.RpMacut.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMacut.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpMacut.DisplayFormat.FormatString = "n2"
        Me.RpMacut.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMacut.EditFormat.FormatString = "n2"
        Me.RpMacut.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMacut.Mask.EditMask = "n2"
        Me.RpMacut.Name = "RpMacut"
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl
        Me.GridView1.Name = "GridView1"
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(428, 121)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 71
        Me.LbComments.Text = "หมายเหตุ"
        '
        'LbProformember
        '
        Me.LbProformember.AutoSize = True
        Me.LbProformember.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProformember.Location = New System.Drawing.Point(428, 41)
        Me.LbProformember.Name = "LbProformember"
        Me.LbProformember.Size = New System.Drawing.Size(70, 13)
        Me.LbProformember.TabIndex = 112
        Me.LbProformember.Text = "สำหรับสมาชิก"
        '
        'LbProtype
        '
        Me.LbProtype.AutoSize = True
        Me.LbProtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProtype.Location = New System.Drawing.Point(8, 120)
        Me.LbProtype.Name = "LbProtype"
        Me.LbProtype.Size = New System.Drawing.Size(88, 13)
        Me.LbProtype.TabIndex = 93
        Me.LbProtype.Text = "เงื่อนไขโปรโมชั่น"
        '
        'TxtProcondition3
        '
        Me.TxtProcondition3.Location = New System.Drawing.Point(727, 91)
        Me.TxtProcondition3.MaxLength = 200
        Me.TxtProcondition3.Name = "TxtProcondition3"
        Me.TxtProcondition3.Size = New System.Drawing.Size(261, 20)
        Me.TxtProcondition3.TabIndex = 8
        '
        'ComboProtype
        '
        Me.ComboProtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProtype.FormattingEnabled = True
        Me.ComboProtype.Items.AddRange(New Object() {"F1 = แถมตามยอดซื้อ", "F2 = แถมตามกลุ่มสินค้า", "F3 = แถมตามรหัสสินค้า"})
        Me.ComboProtype.Location = New System.Drawing.Point(131, 117)
        Me.ComboProtype.Name = "ComboProtype"
        Me.ComboProtype.Size = New System.Drawing.Size(223, 21)
        Me.ComboProtype.TabIndex = 9
        '
        'TxtProcondition2
        '
        Me.TxtProcondition2.Location = New System.Drawing.Point(427, 91)
        Me.TxtProcondition2.MaxLength = 200
        Me.TxtProcondition2.Name = "TxtProcondition2"
        Me.TxtProcondition2.Size = New System.Drawing.Size(294, 20)
        Me.TxtProcondition2.TabIndex = 7
        '
        'TxtPromotiondes
        '
        Me.TxtPromotiondes.Location = New System.Drawing.Point(522, 12)
        Me.TxtPromotiondes.MaxLength = 200
        Me.TxtPromotiondes.Name = "TxtPromotiondes"
        Me.TxtPromotiondes.Size = New System.Drawing.Size(466, 20)
        Me.TxtPromotiondes.TabIndex = 1
        '
        'LbProcondition
        '
        Me.LbProcondition.AutoSize = True
        Me.LbProcondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProcondition.Location = New System.Drawing.Point(8, 94)
        Me.LbProcondition.Name = "LbProcondition"
        Me.LbProcondition.Size = New System.Drawing.Size(72, 13)
        Me.LbProcondition.TabIndex = 106
        Me.LbProcondition.Text = "เงื่อนไขพิเศษ"
        '
        'LbPromotionexp
        '
        Me.LbPromotionexp.AutoSize = True
        Me.LbPromotionexp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPromotionexp.Location = New System.Drawing.Point(8, 41)
        Me.LbPromotionexp.Name = "LbPromotionexp"
        Me.LbPromotionexp.Size = New System.Drawing.Size(112, 13)
        Me.LbPromotionexp.TabIndex = 91
        Me.LbPromotionexp.Text = "โปรโมชั่นมีวันหมดอายุ"
        '
        'TxtProcondition1
        '
        Me.TxtProcondition1.Location = New System.Drawing.Point(131, 91)
        Me.TxtProcondition1.MaxLength = 200
        Me.TxtProcondition1.Name = "TxtProcondition1"
        Me.TxtProcondition1.Size = New System.Drawing.Size(290, 20)
        Me.TxtProcondition1.TabIndex = 6
        '
        'TxtPromotioncode
        '
        Me.TxtPromotioncode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPromotioncode.Location = New System.Drawing.Point(131, 12)
        Me.TxtPromotioncode.MaxLength = 30
        Me.TxtPromotioncode.Name = "TxtPromotioncode"
        Me.TxtPromotioncode.Size = New System.Drawing.Size(157, 20)
        Me.TxtPromotioncode.TabIndex = 0
        '
        'TxtProendday
        '
        Me.TxtProendday.EditValue = Nothing
        Me.TxtProendday.Location = New System.Drawing.Point(522, 65)
        Me.TxtProendday.Name = "TxtProendday"
        Me.TxtProendday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtProendday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtProendday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtProendday.Size = New System.Drawing.Size(199, 20)
        Me.TxtProendday.TabIndex = 5
        '
        'LbPromotiondes
        '
        Me.LbPromotiondes.AutoSize = True
        Me.LbPromotiondes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPromotiondes.Location = New System.Drawing.Point(428, 15)
        Me.LbPromotiondes.Name = "LbPromotiondes"
        Me.LbPromotiondes.Size = New System.Drawing.Size(61, 13)
        Me.LbPromotiondes.TabIndex = 68
        Me.LbPromotiondes.Text = "รายละเอียด"
        '
        'LbProendday
        '
        Me.LbProendday.AutoSize = True
        Me.LbProendday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProendday.Location = New System.Drawing.Point(428, 68)
        Me.LbProendday.Name = "LbProendday"
        Me.LbProendday.Size = New System.Drawing.Size(55, 13)
        Me.LbProendday.TabIndex = 104
        Me.LbProendday.Text = "วันที่สิ้นสุด"
        '
        'LbProbeginday
        '
        Me.LbProbeginday.AutoSize = True
        Me.LbProbeginday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProbeginday.Location = New System.Drawing.Point(8, 68)
        Me.LbProbeginday.Name = "LbProbeginday"
        Me.LbProbeginday.Size = New System.Drawing.Size(46, 13)
        Me.LbProbeginday.TabIndex = 102
        Me.LbProbeginday.Text = "วันที่เริ่ม"
        '
        'LbPromotioncode
        '
        Me.LbPromotioncode.AutoSize = True
        Me.LbPromotioncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPromotioncode.Location = New System.Drawing.Point(7, 15)
        Me.LbPromotioncode.Name = "LbPromotioncode"
        Me.LbPromotioncode.Size = New System.Drawing.Size(71, 13)
        Me.LbPromotioncode.TabIndex = 66
        Me.LbPromotioncode.Text = "รหัสโปรโมชั่น"
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(327, 10)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'TxtProbeginday
        '
        Me.TxtProbeginday.EditValue = Nothing
        Me.TxtProbeginday.Location = New System.Drawing.Point(131, 65)
        Me.TxtProbeginday.Name = "TxtProbeginday"
        Me.TxtProbeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtProbeginday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtProbeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtProbeginday.Size = New System.Drawing.Size(223, 20)
        Me.TxtProbeginday.TabIndex = 4
        '
        'Frm_promotionfree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_promotionfree"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกโปรโมชั่นแถม"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.GridControlStcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewStcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpStcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpUscount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpLocationcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSumcost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpProcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpProcalc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpProvalue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpProfreeby, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpProreduce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSetreducemoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpFreequan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMacut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtProendday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtProendday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtProbeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtProbeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
