Partial Class Frm_checkstocktotal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_checkstocktotal))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabApdepositcode = New System.Windows.Forms.TabPage()
        Me.BtnLoad = New System.Windows.Forms.Button()
        Me.ComboAdjusttype = New System.Windows.Forms.ComboBox()
        Me.LbStend = New System.Windows.Forms.Label()
        Me.LbStbegin = New System.Windows.Forms.Label()
        Me.BtnSeekEnd = New System.Windows.Forms.Button()
        Me.BtnSeekBegin = New System.Windows.Forms.Button()
        Me.TxtMultiend = New System.Windows.Forms.TextBox()
        Me.TxtMultibegin = New System.Windows.Forms.TextBox()
        Me.BtnRefreshStgroup = New System.Windows.Forms.Button()
        Me.LbStgroupcode = New System.Windows.Forms.Label()
        Me.ComboStgroupcode = New System.Windows.Forms.ComboBox()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.BtnRefreshLocation = New System.Windows.Forms.Button()
        Me.ComboLocationmain = New System.Windows.Forms.ComboBox()
        Me.LbApcode = New System.Windows.Forms.Label()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Times = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locationcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalcard = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalpayment = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Totalall = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalreduce = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Totaldiff = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotaladd = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Adjusttype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpAdjusttype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Cost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RpDeposit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpRefdoc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpTotalmoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpTotalcredit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpDays = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RpDateline = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip.SuspendLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabApdepositcode.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalpayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalreduce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotaladd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAdjusttype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDeposit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpRefdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalcredit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDays.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDateline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDateline.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.SuspendLayout()
        'ToolStrip
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1739, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
        'ToolStripSave
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(131, 28)
        Me.ToolStripSave.Text = "ประมวลผลข้อมูล (F2)"
        Me.ToolStripSave.ToolTipText = "ประมวลผลข้อมูล"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        'ToolStripClear
        Me.ToolStripClear.Image = CType(resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)  "
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        'ToolStripExit
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        'GridView1
        Me.GridView1.Name = "GridView1"
        'GridView2
        Me.GridView2.Name = "GridView2"
        'TabApdepositcode
        Me.TabApdepositcode.BackColor = System.Drawing.SystemColors.Control
        Me.TabApdepositcode.Controls.Add(Me.BtnLoad)
        Me.TabApdepositcode.Controls.Add(Me.ComboAdjusttype)
        Me.TabApdepositcode.Controls.Add(Me.LbStend)
        Me.TabApdepositcode.Controls.Add(Me.LbStbegin)
        Me.TabApdepositcode.Controls.Add(Me.BtnSeekEnd)
        Me.TabApdepositcode.Controls.Add(Me.BtnSeekBegin)
        Me.TabApdepositcode.Controls.Add(Me.TxtMultiend)
        Me.TabApdepositcode.Controls.Add(Me.TxtMultibegin)
        Me.TabApdepositcode.Controls.Add(Me.BtnRefreshStgroup)
        Me.TabApdepositcode.Controls.Add(Me.LbStgroupcode)
        Me.TabApdepositcode.Controls.Add(Me.ComboStgroupcode)
        Me.TabApdepositcode.Controls.Add(Me.ProgressBar)
        Me.TabApdepositcode.Controls.Add(Me.BtnRefreshLocation)
        Me.TabApdepositcode.Controls.Add(Me.ComboLocationmain)
        Me.TabApdepositcode.Controls.Add(Me.LbApcode)
        Me.TabApdepositcode.Controls.Add(Me.GridControl)
        Me.TabApdepositcode.ImageIndex = 0
        Me.TabApdepositcode.Location = New System.Drawing.Point(4, 23)
        Me.TabApdepositcode.Name = "TabApdepositcode"
        Me.TabApdepositcode.Padding = New System.Windows.Forms.Padding(3)
        Me.TabApdepositcode.Size = New System.Drawing.Size(1731, 783)
        Me.TabApdepositcode.TabIndex = 0
        Me.TabApdepositcode.Text = "ข้อมูลสินค้า"
        'BtnLoad
        Me.BtnLoad.Image = CType(resources.GetObject("BtnLoad.Image"), System.Drawing.Image)
        Me.BtnLoad.Location = New System.Drawing.Point(724, 6)
        Me.BtnLoad.Name = "BtnLoad"
        Me.BtnLoad.Size = New System.Drawing.Size(74, 51)
        Me.BtnLoad.TabIndex = 241
        Me.BtnLoad.TabStop = False
        Me.BtnLoad.UseVisualStyleBackColor = True
        'ComboAdjusttype
        Me.ComboAdjusttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAdjusttype.FormattingEnabled = True
        Me.ComboAdjusttype.Items.AddRange(New Object() {"1 = ใช้ จำนวนในสต๊อกการ์ด", "2 = ใช้ จำนวนรวม"})
        Me.ComboAdjusttype.Location = New System.Drawing.Point(1539, 36)
        Me.ComboAdjusttype.Name = "ComboAdjusttype"
        Me.ComboAdjusttype.Size = New System.Drawing.Size(184, 21)
        Me.ComboAdjusttype.TabIndex = 240
        'LbStend
        Me.LbStend.AutoSize = True
        Me.LbStend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStend.Location = New System.Drawing.Point(378, 13)
        Me.LbStend.Name = "LbStend"
        Me.LbStend.Size = New System.Drawing.Size(38, 13)
        Me.LbStend.TabIndex = 239
        Me.LbStend.Text = "ถึงรหัส"
        Me.LbStend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LbStbegin
        Me.LbStbegin.AutoSize = True
        Me.LbStbegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStbegin.Location = New System.Drawing.Point(8, 13)
        Me.LbStbegin.Name = "LbStbegin"
        Me.LbStbegin.Size = New System.Drawing.Size(52, 13)
        Me.LbStbegin.TabIndex = 238
        Me.LbStbegin.Text = "รหัสสินค้า"
        Me.LbStbegin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'BtnSeekEnd
        Me.BtnSeekEnd.Image = CType(resources.GetObject("BtnSeekEnd.Image"), System.Drawing.Image)
        Me.BtnSeekEnd.Location = New System.Drawing.Point(691, 8)
        Me.BtnSeekEnd.Name = "BtnSeekEnd"
        Me.BtnSeekEnd.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekEnd.TabIndex = 237
        Me.BtnSeekEnd.TabStop = False
        Me.BtnSeekEnd.UseVisualStyleBackColor = True
        'BtnSeekBegin
        Me.BtnSeekBegin.Image = CType(resources.GetObject("BtnSeekBegin.Image"), System.Drawing.Image)
        Me.BtnSeekBegin.Location = New System.Drawing.Point(345, 8)
        Me.BtnSeekBegin.Name = "BtnSeekBegin"
        Me.BtnSeekBegin.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekBegin.TabIndex = 236
        Me.BtnSeekBegin.TabStop = False
        Me.BtnSeekBegin.UseVisualStyleBackColor = True
        'TxtMultiend
        Me.TxtMultiend.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMultiend.Location = New System.Drawing.Point(437, 10)
        Me.TxtMultiend.Name = "TxtMultiend"
        Me.TxtMultiend.Size = New System.Drawing.Size(248, 20)
        Me.TxtMultiend.TabIndex = 1
        'TxtMultibegin
        Me.TxtMultibegin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMultibegin.Location = New System.Drawing.Point(99, 10)
        Me.TxtMultibegin.Name = "TxtMultibegin"
        Me.TxtMultibegin.Size = New System.Drawing.Size(240, 20)
        Me.TxtMultibegin.TabIndex = 0
        'BtnRefreshStgroup
        Me.BtnRefreshStgroup.Image = CType(resources.GetObject("BtnRefreshStgroup.Image"), System.Drawing.Image)
        Me.BtnRefreshStgroup.Location = New System.Drawing.Point(691, 34)
        Me.BtnRefreshStgroup.Name = "BtnRefreshStgroup"
        Me.BtnRefreshStgroup.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshStgroup.TabIndex = 233
        Me.BtnRefreshStgroup.TabStop = False
        Me.BtnRefreshStgroup.UseVisualStyleBackColor = True
        'LbStgroupcode
        Me.LbStgroupcode.AutoSize = True
        Me.LbStgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStgroupcode.Location = New System.Drawing.Point(378, 39)
        Me.LbStgroupcode.Name = "LbStgroupcode"
        Me.LbStgroupcode.Size = New System.Drawing.Size(53, 13)
        Me.LbStgroupcode.TabIndex = 232
        Me.LbStgroupcode.Text = "กลุ่มสินค้า"
        'ComboStgroupcode
        Me.ComboStgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStgroupcode.FormattingEnabled = True
        Me.ComboStgroupcode.Location = New System.Drawing.Point(437, 36)
        Me.ComboStgroupcode.Name = "ComboStgroupcode"
        Me.ComboStgroupcode.Size = New System.Drawing.Size(248, 21)
        Me.ComboStgroupcode.TabIndex = 3
        'ProgressBar
        Me.ProgressBar.Location = New System.Drawing.Point(9, 760)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(1714, 15)
        Me.ProgressBar.TabIndex = 230
        'BtnRefreshLocation
        Me.BtnRefreshLocation.Image = CType(resources.GetObject("BtnRefreshLocation.Image"), System.Drawing.Image)
        Me.BtnRefreshLocation.Location = New System.Drawing.Point(345, 34)
        Me.BtnRefreshLocation.Name = "BtnRefreshLocation"
        Me.BtnRefreshLocation.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshLocation.TabIndex = 229
        Me.BtnRefreshLocation.TabStop = False
        Me.BtnRefreshLocation.UseVisualStyleBackColor = True
        'ComboLocationmain
        Me.ComboLocationmain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLocationmain.FormattingEnabled = True
        Me.ComboLocationmain.Location = New System.Drawing.Point(99, 36)
        Me.ComboLocationmain.Name = "ComboLocationmain"
        Me.ComboLocationmain.Size = New System.Drawing.Size(240, 21)
        Me.ComboLocationmain.TabIndex = 2
        'LbApcode
        Me.LbApcode.AutoSize = True
        Me.LbApcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcode.Location = New System.Drawing.Point(8, 39)
        Me.LbApcode.Name = "LbApcode"
        Me.LbApcode.Size = New System.Drawing.Size(70, 13)
        Me.LbApcode.TabIndex = 122
        Me.LbApcode.Text = "รหัสคลังสินค้า"
        'GridControl
        Me.GridControl.Location = New System.Drawing.Point(9, 63)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.RpDeposit, Me.RpAdjusttype, Me.RpRefdoc, Me.RpTotalmoney, Me.RpTotalpayment, Me.RpTotalreduce, Me.RpTotaladd, Me.RpTotalcredit, Me.RpDays, Me.RpDateline})
        Me.GridControl.Size = New System.Drawing.Size(1714, 691)
        Me.GridControl.TabIndex = 4
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView, Me.GridView3})
        'GridView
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Times, Me.Stcode, Me.Stcount, Me.Stdes, Me.Locationcode, Me.Totalcard, Me.Totalall, Me.Totaldiff, Me.Adjusttype, Me.Cost})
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
        'Item
        Me.Item.Caption = "ลำดับ"
        Me.Item.FieldName = "Item"
        Me.Item.Name = "Item"
        Me.Item.OptionsColumn.AllowEdit = False
        Me.Item.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Item.OptionsFilter.AllowAutoFilter = False
        Me.Item.OptionsFilter.AllowFilter = False
        Me.Item.Width = 35
        'Times
        Me.Times.Caption = "เวลา"
        Me.Times.FieldName = "Times"
        Me.Times.Name = "Times"
        Me.Times.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Times.OptionsFilter.AllowAutoFilter = False
        Me.Times.OptionsFilter.AllowFilter = False
        Me.Times.Width = 54
        'Stcode
        Me.Stcode.Caption = "รหัสสินค้า"
        Me.Stcode.FieldName = "Stcode"
        Me.Stcode.Name = "Stcode"
        Me.Stcode.OptionsColumn.AllowEdit = False
        Me.Stcode.OptionsColumn.AllowFocus = False
        Me.Stcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stcode.OptionsColumn.ReadOnly = True
        Me.Stcode.OptionsFilter.AllowAutoFilter = False
        Me.Stcode.OptionsFilter.AllowFilter = False
        Me.Stcode.Visible = True
        Me.Stcode.VisibleIndex = 0
        Me.Stcode.Width = 205
        'Stcount
        Me.Stcount.Caption = "หน่วยนับ"
        Me.Stcount.FieldName = "Stcount"
        Me.Stcount.Name = "Stcount"
        Me.Stcount.OptionsColumn.AllowEdit = False
        Me.Stcount.OptionsColumn.AllowFocus = False
        Me.Stcount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stcount.OptionsFilter.AllowAutoFilter = False
        Me.Stcount.OptionsFilter.AllowFilter = False
        Me.Stcount.Visible = True
        Me.Stcount.VisibleIndex = 2
        Me.Stcount.Width = 185
        'Stdes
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
        Me.Stdes.Width = 464
        'Locationcode
        Me.Locationcode.Caption = "รหัสคลังสินค้า"
        Me.Locationcode.FieldName = "Locationcode"
        Me.Locationcode.Name = "Locationcode"
        Me.Locationcode.OptionsColumn.AllowEdit = False
        Me.Locationcode.OptionsColumn.AllowFocus = False
        Me.Locationcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Locationcode.OptionsFilter.AllowAutoFilter = False
        Me.Locationcode.OptionsFilter.AllowFilter = False
        Me.Locationcode.Visible = True
        Me.Locationcode.VisibleIndex = 3
        Me.Locationcode.Width = 147
        'Totalcard
        Me.Totalcard.Caption = "จน.ในสต๊อกการ์ด"
        Me.Totalcard.ColumnEdit = Me.RpTotalpayment
        Me.Totalcard.DisplayFormat.FormatString = "n2"
        Me.Totalcard.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalcard.FieldName = "Totalcard"
        Me.Totalcard.Name = "Totalcard"
        Me.Totalcard.OptionsColumn.AllowEdit = False
        Me.Totalcard.OptionsColumn.AllowFocus = False
        Me.Totalcard.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalcard.OptionsFilter.AllowAutoFilter = False
        Me.Totalcard.OptionsFilter.AllowFilter = False
        Me.Totalcard.Visible = True
        Me.Totalcard.VisibleIndex = 4
        Me.Totalcard.Width = 158
        'RpTotalpayment
        Me.RpTotalpayment.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpTotalpayment.AutoHeight = False
        Me.RpTotalpayment.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalpayment.DisplayFormat.FormatString = "n2"
        Me.RpTotalpayment.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalpayment.EditFormat.FormatString = "n2"
        Me.RpTotalpayment.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalpayment.Mask.EditMask = "n2"
        Me.RpTotalpayment.Name = "RpTotalpayment"
        'Totalall
        Me.Totalall.Caption = "จำนวนรวม"
        Me.Totalall.ColumnEdit = Me.RpTotalreduce
        Me.Totalall.DisplayFormat.FormatString = "n2"
        Me.Totalall.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalall.FieldName = "Totalall"
        Me.Totalall.Name = "Totalall"
        Me.Totalall.OptionsColumn.AllowEdit = False
        Me.Totalall.OptionsColumn.AllowFocus = False
        Me.Totalall.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalall.OptionsFilter.AllowAutoFilter = False
        Me.Totalall.OptionsFilter.AllowFilter = False
        Me.Totalall.Visible = True
        Me.Totalall.VisibleIndex = 5
        Me.Totalall.Width = 151
        'RpTotalreduce
        Me.RpTotalreduce.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpTotalreduce.AutoHeight = False
        Me.RpTotalreduce.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalreduce.DisplayFormat.FormatString = "n2"
        Me.RpTotalreduce.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalreduce.EditFormat.FormatString = "n2"
        Me.RpTotalreduce.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalreduce.Mask.EditMask = "n2"
        Me.RpTotalreduce.Name = "RpTotalreduce"
        'Totaldiff
        Me.Totaldiff.Caption = "ส่วนต่าง"
        Me.Totaldiff.ColumnEdit = Me.RpTotaladd
        Me.Totaldiff.DisplayFormat.FormatString = "n2"
        Me.Totaldiff.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totaldiff.FieldName = "Totaldiff"
        Me.Totaldiff.Name = "Totaldiff"
        Me.Totaldiff.OptionsColumn.AllowEdit = False
        Me.Totaldiff.OptionsColumn.AllowFocus = False
        Me.Totaldiff.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totaldiff.OptionsFilter.AllowAutoFilter = False
        Me.Totaldiff.OptionsFilter.AllowFilter = False
        Me.Totaldiff.Visible = True
        Me.Totaldiff.VisibleIndex = 6
        Me.Totaldiff.Width = 183
        'RpTotaladd
        Me.RpTotaladd.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpTotaladd.AutoHeight = False
        Me.RpTotaladd.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotaladd.DisplayFormat.FormatString = "n2"
        Me.RpTotaladd.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotaladd.EditFormat.FormatString = "n2"
        Me.RpTotaladd.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotaladd.Mask.EditMask = "n2"
        Me.RpTotaladd.Name = "RpTotaladd"
        'Adjusttype
        Me.Adjusttype.Caption = "ปรับปรุงจำนวน"
        Me.Adjusttype.ColumnEdit = Me.RpAdjusttype
        Me.Adjusttype.FieldName = "Adjusttype"
        Me.Adjusttype.Name = "Adjusttype"
        Me.Adjusttype.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Adjusttype.OptionsFilter.AllowAutoFilter = False
        Me.Adjusttype.OptionsFilter.AllowFilter = False
        Me.Adjusttype.Visible = True
        Me.Adjusttype.VisibleIndex = 7
        Me.Adjusttype.Width = 219
        'RpAdjusttype
        Me.RpAdjusttype.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpAdjusttype.AutoHeight = False
        Me.RpAdjusttype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpAdjusttype.Items.AddRange(New Object() {"1 = ใช้ จำนวนในสต๊อกการ์ด", "2 = ใช้ จำนวนรวม"})
        Me.RpAdjusttype.Name = "RpAdjusttype"
        Me.RpAdjusttype.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'Cost
        Me.Cost.Caption = "ต้นทุน/@"
        Me.Cost.FieldName = "Cost"
        Me.Cost.Name = "Cost"
        Me.Cost.OptionsColumn.AllowEdit = False
        Me.Cost.OptionsColumn.AllowFocus = False
        Me.Cost.Width = 123
        'RepositoryItemComboBox1
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        'RpDeposit
        Me.RpDeposit.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpDeposit.AutoHeight = False
        Me.RpDeposit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpDeposit.CloseUpKey = New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1))
        Me.RpDeposit.DisplayFormat.FormatString = "n2"
        Me.RpDeposit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpDeposit.EditFormat.FormatString = "n2"
        Me.RpDeposit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpDeposit.Mask.EditMask = "n2"
        Me.RpDeposit.Name = "RpDeposit"
        'RpRefdoc
        Me.RpRefdoc.AutoHeight = False
        Me.RpRefdoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpRefdoc.Name = "RpRefdoc"
        'RpTotalmoney
        Me.RpTotalmoney.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpTotalmoney.AutoHeight = False
        Me.RpTotalmoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalmoney.DisplayFormat.FormatString = "n2"
        Me.RpTotalmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalmoney.EditFormat.FormatString = "n2"
        Me.RpTotalmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalmoney.Mask.EditMask = "n2"
        Me.RpTotalmoney.Name = "RpTotalmoney"
        'RpTotalcredit
        Me.RpTotalcredit.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpTotalcredit.AutoHeight = False
        Me.RpTotalcredit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalcredit.DisplayFormat.FormatString = "n2"
        Me.RpTotalcredit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalcredit.EditFormat.FormatString = "n2"
        Me.RpTotalcredit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalcredit.Mask.EditMask = "n2"
        Me.RpTotalcredit.Name = "RpTotalcredit"
        'RpDays
        Me.RpDays.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpDays.AutoHeight = False
        Me.RpDays.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpDays.Name = "RpDays"
        Me.RpDays.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        'RpDateline
        Me.RpDateline.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpDateline.AutoHeight = False
        Me.RpDateline.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpDateline.Name = "RpDateline"
        Me.RpDateline.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        'GridView3
        Me.GridView3.GridControl = Me.GridControl
        Me.GridView3.Name = "GridView3"
        'TabControl
        Me.TabControl.Controls.Add(Me.TabApdepositcode)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1739, 810)
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        'ImageList
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "view.png")
        'Frm_checkstocktotal
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1739, 841)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_checkstocktotal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ประมวลผลตรวจสอบสินค้าคงเหลือ"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabApdepositcode.ResumeLayout(False)
        Me.TabApdepositcode.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalpayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalreduce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotaladd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAdjusttype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDeposit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpRefdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalcredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDays.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDateline.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDateline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
