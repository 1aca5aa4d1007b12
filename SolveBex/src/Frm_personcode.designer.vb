Partial Class Frm_personcode
    Inherits System.Windows.Forms.Form

    'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    'IT CAN BE MODIFIED USING THE WINDOWS FORM DESIGNER.  
    'DO NOT MODIFY IT USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_personcode))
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
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPagePersoncode = New System.Windows.Forms.TabPage()
        Me.BtnWebcam = New System.Windows.Forms.Button()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.LbPersonlawaddr = New System.Windows.Forms.Label()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Personphonetype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpPersonphoneno = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Personphoneno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Personphoneext = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BtnCopy = New System.Windows.Forms.Button()
        Me.TxtPersonlawaddr2 = New System.Windows.Forms.TextBox()
        Me.TxtPersonlawaddr1 = New System.Windows.Forms.TextBox()
        Me.BtnRemovePicture = New System.Windows.Forms.Button()
        Me.BtnAddPicture = New System.Windows.Forms.Button()
        Me.LbPersonwebsite = New System.Windows.Forms.Label()
        Me.TxtPersonwebsite = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbDepart = New System.Windows.Forms.Label()
        Me.TxtDepart = New System.Windows.Forms.TextBox()
        Me.Picture = New System.Windows.Forms.PictureBox()
        Me.TxtPersonmail = New System.Windows.Forms.TextBox()
        Me.LbPersonmail = New System.Windows.Forms.Label()
        Me.TxtPersonaddr2 = New System.Windows.Forms.TextBox()
        Me.TxtPositions = New System.Windows.Forms.TextBox()
        Me.LbPosition = New System.Windows.Forms.Label()
        Me.TxtPersonaddr1 = New System.Windows.Forms.TextBox()
        Me.LbPersonraddr = New System.Windows.Forms.Label()
        Me.TxtPersonnickname = New System.Windows.Forms.TextBox()
        Me.LbPersonnickname = New System.Windows.Forms.Label()
        Me.TxtPersonname = New System.Windows.Forms.TextBox()
        Me.LbPersonname = New System.Windows.Forms.Label()
        Me.LbPersoncode = New System.Windows.Forms.Label()
        Me.LbPersontitle = New System.Windows.Forms.Label()
        Me.TxtPersoncode = New System.Windows.Forms.TextBox()
        Me.TxtPersontitle = New System.Windows.Forms.TextBox()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekpersoncode = New System.Windows.Forms.Button()
        Me.TxtSeekpersoncode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekpersoncode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekpersoncode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Personcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Personname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit19 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit20 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit21 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit22 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit23 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit24 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPagePersoncode.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPersonphoneno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekpersoncode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekpersoncode, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripDel, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1739, 31)
        Me.ToolStrip.TabIndex = 2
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
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(319, 14)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 280
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.ToolTip.SetToolTip(Me.BtnRundoc, "Running Doc No.")
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPagePersoncode)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 810)
        Me.TabControl.TabIndex = 250
        Me.TabControl.TabStop = False
        '
        'TabPagePersoncode
        '
        Me.TabPagePersoncode.BackColor = System.Drawing.SystemColors.Control
        Me.TabPagePersoncode.Controls.Add(Me.BtnWebcam)
        Me.TabPagePersoncode.Controls.Add(Me.BtnRemoveItem)
        Me.TabPagePersoncode.Controls.Add(Me.BtnAddItem)
        Me.TabPagePersoncode.Controls.Add(Me.LbPersonlawaddr)
        Me.TabPagePersoncode.Controls.Add(Me.GridControl)
        Me.TabPagePersoncode.Controls.Add(Me.BtnCopy)
        Me.TabPagePersoncode.Controls.Add(Me.TxtPersonlawaddr2)
        Me.TabPagePersoncode.Controls.Add(Me.TxtPersonlawaddr1)
        Me.TabPagePersoncode.Controls.Add(Me.BtnRundoc)
        Me.TabPagePersoncode.Controls.Add(Me.BtnRemovePicture)
        Me.TabPagePersoncode.Controls.Add(Me.BtnAddPicture)
        Me.TabPagePersoncode.Controls.Add(Me.LbPersonwebsite)
        Me.TabPagePersoncode.Controls.Add(Me.TxtPersonwebsite)
        Me.TabPagePersoncode.Controls.Add(Me.BtnSeek)
        Me.TabPagePersoncode.Controls.Add(Me.LbDepart)
        Me.TabPagePersoncode.Controls.Add(Me.TxtDepart)
        Me.TabPagePersoncode.Controls.Add(Me.Picture)
        Me.TabPagePersoncode.Controls.Add(Me.TxtPersonmail)
        Me.TabPagePersoncode.Controls.Add(Me.LbPersonmail)
        Me.TabPagePersoncode.Controls.Add(Me.TxtPersonaddr2)
        Me.TabPagePersoncode.Controls.Add(Me.TxtPositions)
        Me.TabPagePersoncode.Controls.Add(Me.LbPosition)
        Me.TabPagePersoncode.Controls.Add(Me.TxtPersonaddr1)
        Me.TabPagePersoncode.Controls.Add(Me.LbPersonraddr)
        Me.TabPagePersoncode.Controls.Add(Me.TxtPersonnickname)
        Me.TabPagePersoncode.Controls.Add(Me.LbPersonnickname)
        Me.TabPagePersoncode.Controls.Add(Me.TxtPersonname)
        Me.TabPagePersoncode.Controls.Add(Me.LbPersonname)
        Me.TabPagePersoncode.Controls.Add(Me.LbPersoncode)
        Me.TabPagePersoncode.Controls.Add(Me.LbPersontitle)
        Me.TabPagePersoncode.Controls.Add(Me.TxtPersoncode)
        Me.TabPagePersoncode.Controls.Add(Me.TxtPersontitle)
        Me.TabPagePersoncode.ImageIndex = 0
        Me.TabPagePersoncode.Location = New System.Drawing.Point(4, 23)
        Me.TabPagePersoncode.Name = "TabPagePersoncode"
        Me.TabPagePersoncode.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePersoncode.Size = New System.Drawing.Size(996, 783)
        Me.TabPagePersoncode.TabIndex = 0
        Me.TabPagePersoncode.Text = "รายละเอียดพนักงาน"
        '
        'BtnWebcam
        '
        Me.BtnWebcam.Image = CType(resources.GetObject("BtnWebcam.Image"), System.Drawing.Image)
        Me.BtnWebcam.Location = New System.Drawing.Point(960, 206)
        Me.BtnWebcam.Name = "BtnWebcam"
        Me.BtnWebcam.Size = New System.Drawing.Size(27, 23)
        Me.BtnWebcam.TabIndex = 290
        Me.BtnWebcam.TabStop = False
        Me.BtnWebcam.UseVisualStyleBackColor = True
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(41, 756)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 289
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(8, 756)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 288
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'LbPersonlawaddr
        '
        Me.LbPersonlawaddr.AutoSize = True
        Me.LbPersonlawaddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonlawaddr.Location = New System.Drawing.Point(8, 149)
        Me.LbPersonlawaddr.Name = "LbPersonlawaddr"
        Me.LbPersonlawaddr.Size = New System.Drawing.Size(66, 13)
        Me.LbPersonlawaddr.TabIndex = 287
        Me.LbPersonlawaddr.Text = "ที่อยู่ตามบัตร"
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 232)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpPersonphoneno})
        Me.GridControl.Size = New System.Drawing.Size(980, 518)
        Me.GridControl.TabIndex = 12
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Personphonetype, Me.Personphoneno, Me.Personphoneext})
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
        'Personphonetype
        '
        Me.Personphonetype.Caption = "ชนิดหมายเลข"
        Me.Personphonetype.ColumnEdit = Me.RpPersonphoneno
        Me.Personphonetype.FieldName = "Personphonetype"
        Me.Personphonetype.Name = "Personphonetype"
        Me.Personphonetype.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Personphonetype.OptionsFilter.AllowAutoFilter = False
        Me.Personphonetype.OptionsFilter.AllowFilter = False
        Me.Personphonetype.Visible = True
        Me.Personphonetype.VisibleIndex = 0
        Me.Personphonetype.Width = 204
        '
        'RpPersonphoneno
        '
        Me.RpPersonphoneno.AutoHeight = False
        Me.RpPersonphoneno.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpPersonphoneno.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RpPersonphoneno.Name = "RpPersonphoneno"
        '
        'Personphoneno
        '
        Me.Personphoneno.Caption = "หมายเลขโทรศัพท์"
        Me.Personphoneno.FieldName = "Personphoneno"
        Me.Personphoneno.Name = "Personphoneno"
        Me.Personphoneno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Personphoneno.OptionsFilter.AllowAutoFilter = False
        Me.Personphoneno.OptionsFilter.AllowFilter = False
        Me.Personphoneno.Visible = True
        Me.Personphoneno.VisibleIndex = 1
        Me.Personphoneno.Width = 397
        '
        'Personphoneext
        '
        Me.Personphoneext.Caption = "เบอร์ต่อ"
        Me.Personphoneext.FieldName = "Personphoneext"
        Me.Personphoneext.Name = "Personphoneext"
        Me.Personphoneext.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Personphoneext.OptionsFilter.AllowAutoFilter = False
        Me.Personphoneext.OptionsFilter.AllowFilter = False
        Me.Personphoneext.Visible = True
        Me.Personphoneext.VisibleIndex = 2
        Me.Personphoneext.Width = 235
        '
        'BtnCopy
        '
        Me.BtnCopy.Image = CType(resources.GetObject("BtnCopy.Image"), System.Drawing.Image)
        Me.BtnCopy.Location = New System.Drawing.Point(766, 144)
        Me.BtnCopy.Name = "BtnCopy"
        Me.BtnCopy.Size = New System.Drawing.Size(27, 23)
        Me.BtnCopy.TabIndex = 285
        Me.BtnCopy.TabStop = False
        Me.BtnCopy.UseVisualStyleBackColor = True
        '
        'TxtPersonlawaddr2
        '
        Me.TxtPersonlawaddr2.Location = New System.Drawing.Point(437, 146)
        Me.TxtPersonlawaddr2.MaxLength = 200
        Me.TxtPersonlawaddr2.Name = "TxtPersonlawaddr2"
        Me.TxtPersonlawaddr2.Size = New System.Drawing.Size(323, 20)
        Me.TxtPersonlawaddr2.TabIndex = 9
        '
        'TxtPersonlawaddr1
        '
        Me.TxtPersonlawaddr1.Location = New System.Drawing.Point(108, 146)
        Me.TxtPersonlawaddr1.MaxLength = 200
        Me.TxtPersonlawaddr1.Name = "TxtPersonlawaddr1"
        Me.TxtPersonlawaddr1.Size = New System.Drawing.Size(323, 20)
        Me.TxtPersonlawaddr1.TabIndex = 8
        '
        'BtnRemovePicture
        '
        Me.BtnRemovePicture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemovePicture.ForeColor = System.Drawing.Color.Black
        Me.BtnRemovePicture.Image = CType(resources.GetObject("BtnRemovePicture.Image"), System.Drawing.Image)
        Me.BtnRemovePicture.Location = New System.Drawing.Point(927, 206)
        Me.BtnRemovePicture.Name = "BtnRemovePicture"
        Me.BtnRemovePicture.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemovePicture.TabIndex = 278
        Me.BtnRemovePicture.TabStop = False
        Me.BtnRemovePicture.UseVisualStyleBackColor = True
        '
        'BtnAddPicture
        '
        Me.BtnAddPicture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddPicture.ForeColor = System.Drawing.Color.Black
        Me.BtnAddPicture.Image = CType(resources.GetObject("BtnAddPicture.Image"), System.Drawing.Image)
        Me.BtnAddPicture.Location = New System.Drawing.Point(894, 206)
        Me.BtnAddPicture.Name = "BtnAddPicture"
        Me.BtnAddPicture.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddPicture.TabIndex = 277
        Me.BtnAddPicture.TabStop = False
        Me.BtnAddPicture.UseVisualStyleBackColor = True
        '
        'LbPersonwebsite
        '
        Me.LbPersonwebsite.AutoSize = True
        Me.LbPersonwebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonwebsite.Location = New System.Drawing.Point(8, 202)
        Me.LbPersonwebsite.Name = "LbPersonwebsite"
        Me.LbPersonwebsite.Size = New System.Drawing.Size(46, 13)
        Me.LbPersonwebsite.TabIndex = 276
        Me.LbPersonwebsite.Text = "Website"
        '
        'TxtPersonwebsite
        '
        Me.TxtPersonwebsite.Location = New System.Drawing.Point(108, 199)
        Me.TxtPersonwebsite.MaxLength = 200
        Me.TxtPersonwebsite.Name = "TxtPersonwebsite"
        Me.TxtPersonwebsite.Size = New System.Drawing.Size(271, 20)
        Me.TxtPersonwebsite.TabIndex = 11
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(352, 14)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 273
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbDepart
        '
        Me.LbDepart.AutoSize = True
        Me.LbDepart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDepart.Location = New System.Drawing.Point(8, 97)
        Me.LbDepart.Name = "LbDepart"
        Me.LbDepart.Size = New System.Drawing.Size(37, 13)
        Me.LbDepart.TabIndex = 272
        Me.LbDepart.Text = "แผนก"
        '
        'TxtDepart
        '
        Me.TxtDepart.Location = New System.Drawing.Point(108, 94)
        Me.TxtDepart.MaxLength = 150
        Me.TxtDepart.Name = "TxtDepart"
        Me.TxtDepart.Size = New System.Drawing.Size(205, 20)
        Me.TxtDepart.TabIndex = 4
        '
        'Picture
        '
        Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture.Location = New System.Drawing.Point(799, 14)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(189, 186)
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture.TabIndex = 270
        Me.Picture.TabStop = False
        '
        'TxtPersonmail
        '
        Me.TxtPersonmail.Location = New System.Drawing.Point(108, 172)
        Me.TxtPersonmail.MaxLength = 200
        Me.TxtPersonmail.Name = "TxtPersonmail"
        Me.TxtPersonmail.Size = New System.Drawing.Size(271, 20)
        Me.TxtPersonmail.TabIndex = 10
        '
        'LbPersonmail
        '
        Me.LbPersonmail.AutoSize = True
        Me.LbPersonmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonmail.Location = New System.Drawing.Point(8, 179)
        Me.LbPersonmail.Name = "LbPersonmail"
        Me.LbPersonmail.Size = New System.Drawing.Size(36, 13)
        Me.LbPersonmail.TabIndex = 269
        Me.LbPersonmail.Text = "E-Mail"
        '
        'TxtPersonaddr2
        '
        Me.TxtPersonaddr2.Location = New System.Drawing.Point(437, 120)
        Me.TxtPersonaddr2.MaxLength = 200
        Me.TxtPersonaddr2.Name = "TxtPersonaddr2"
        Me.TxtPersonaddr2.Size = New System.Drawing.Size(323, 20)
        Me.TxtPersonaddr2.TabIndex = 7
        '
        'TxtPositions
        '
        Me.TxtPositions.Location = New System.Drawing.Point(437, 94)
        Me.TxtPositions.MaxLength = 150
        Me.TxtPositions.Name = "TxtPositions"
        Me.TxtPositions.Size = New System.Drawing.Size(323, 20)
        Me.TxtPositions.TabIndex = 5
        '
        'LbPosition
        '
        Me.LbPosition.AutoSize = True
        Me.LbPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPosition.Location = New System.Drawing.Point(384, 97)
        Me.LbPosition.Name = "LbPosition"
        Me.LbPosition.Size = New System.Drawing.Size(47, 13)
        Me.LbPosition.TabIndex = 267
        Me.LbPosition.Text = "ตำแหน่ง"
        Me.LbPosition.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPersonaddr1
        '
        Me.TxtPersonaddr1.Location = New System.Drawing.Point(108, 120)
        Me.TxtPersonaddr1.MaxLength = 200
        Me.TxtPersonaddr1.Name = "TxtPersonaddr1"
        Me.TxtPersonaddr1.Size = New System.Drawing.Size(323, 20)
        Me.TxtPersonaddr1.TabIndex = 6
        '
        'LbPersonraddr
        '
        Me.LbPersonraddr.AutoSize = True
        Me.LbPersonraddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonraddr.Location = New System.Drawing.Point(8, 123)
        Me.LbPersonraddr.Name = "LbPersonraddr"
        Me.LbPersonraddr.Size = New System.Drawing.Size(74, 13)
        Me.LbPersonraddr.TabIndex = 266
        Me.LbPersonraddr.Text = "ที่อยู่ที่ติดต่อได้"
        '
        'TxtPersonnickname
        '
        Me.TxtPersonnickname.Location = New System.Drawing.Point(108, 68)
        Me.TxtPersonnickname.MaxLength = 100
        Me.TxtPersonnickname.Name = "TxtPersonnickname"
        Me.TxtPersonnickname.Size = New System.Drawing.Size(205, 20)
        Me.TxtPersonnickname.TabIndex = 3
        '
        'LbPersonnickname
        '
        Me.LbPersonnickname.AutoSize = True
        Me.LbPersonnickname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonnickname.Location = New System.Drawing.Point(8, 71)
        Me.LbPersonnickname.Name = "LbPersonnickname"
        Me.LbPersonnickname.Size = New System.Drawing.Size(39, 13)
        Me.LbPersonnickname.TabIndex = 265
        Me.LbPersonnickname.Text = "ชื่อเล่น"
        '
        'TxtPersonname
        '
        Me.TxtPersonname.AcceptsReturn = True
        Me.TxtPersonname.Location = New System.Drawing.Point(437, 42)
        Me.TxtPersonname.MaxLength = 100
        Me.TxtPersonname.Name = "TxtPersonname"
        Me.TxtPersonname.Size = New System.Drawing.Size(323, 20)
        Me.TxtPersonname.TabIndex = 2
        '
        'LbPersonname
        '
        Me.LbPersonname.AutoSize = True
        Me.LbPersonname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonname.Location = New System.Drawing.Point(384, 45)
        Me.LbPersonname.Name = "LbPersonname"
        Me.LbPersonname.Size = New System.Drawing.Size(20, 13)
        Me.LbPersonname.TabIndex = 264
        Me.LbPersonname.Text = "ชื่อ"
        Me.LbPersonname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbPersoncode
        '
        Me.LbPersoncode.AutoSize = True
        Me.LbPersoncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersoncode.Location = New System.Drawing.Point(8, 19)
        Me.LbPersoncode.Name = "LbPersoncode"
        Me.LbPersoncode.Size = New System.Drawing.Size(67, 13)
        Me.LbPersoncode.TabIndex = 262
        Me.LbPersoncode.Text = "รหัสพนักงาน"
        '
        'LbPersontitle
        '
        Me.LbPersontitle.AutoSize = True
        Me.LbPersontitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersontitle.Location = New System.Drawing.Point(8, 45)
        Me.LbPersontitle.Name = "LbPersontitle"
        Me.LbPersontitle.Size = New System.Drawing.Size(65, 13)
        Me.LbPersontitle.TabIndex = 263
        Me.LbPersontitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtPersoncode
        '
        Me.TxtPersoncode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPersoncode.Location = New System.Drawing.Point(108, 16)
        Me.TxtPersoncode.MaxLength = 30
        Me.TxtPersoncode.Name = "TxtPersoncode"
        Me.TxtPersoncode.Size = New System.Drawing.Size(205, 20)
        Me.TxtPersoncode.TabIndex = 0
        '
        'TxtPersontitle
        '
        Me.TxtPersontitle.Location = New System.Drawing.Point(108, 42)
        Me.TxtPersontitle.MaxLength = 50
        Me.TxtPersontitle.Name = "TxtPersontitle"
        Me.TxtPersontitle.Size = New System.Drawing.Size(205, 20)
        Me.TxtPersontitle.TabIndex = 1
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
        Me.TabControlFHD.TabIndex = 251
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekpersoncode)
        Me.TabPage4.Controls.Add(Me.TxtSeekpersoncode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekpersoncode)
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
        'BtnSeekpersoncode
        '
        Me.BtnSeekpersoncode.Image = CType(resources.GetObject("BtnSeekpersoncode.Image"), System.Drawing.Image)
        Me.BtnSeekpersoncode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekpersoncode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekpersoncode.Name = "BtnSeekpersoncode"
        Me.BtnSeekpersoncode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekpersoncode.TabIndex = 116
        Me.BtnSeekpersoncode.Text = "ค้น (F7)"
        Me.BtnSeekpersoncode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekpersoncode.UseVisualStyleBackColor = True
        '
        'TxtSeekpersoncode
        '
        Me.TxtSeekpersoncode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekpersoncode.MaxLength = 200
        Me.TxtSeekpersoncode.Name = "TxtSeekpersoncode"
        Me.TxtSeekpersoncode.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekpersoncode.TabIndex = 115
        '
        'GridControlSeekpersoncode
        '
        Me.GridControlSeekpersoncode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekpersoncode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekpersoncode.MainView = Me.GridViewSeekpersoncode
        Me.GridControlSeekpersoncode.Name = "GridControlSeekpersoncode"
        Me.GridControlSeekpersoncode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit19, Me.RepositoryItemCalcEdit20, Me.RepositoryItemCalcEdit21, Me.RepositoryItemCalcEdit22, Me.RepositoryItemCalcEdit23, Me.RepositoryItemCalcEdit24, Me.RepositoryItemButtonEdit1})
        Me.GridControlSeekpersoncode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekpersoncode.TabIndex = 114
        Me.GridControlSeekpersoncode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekpersoncode})
        '
        'GridViewSeekpersoncode
        '
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekpersoncode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekpersoncode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekpersoncode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekpersoncode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekpersoncode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekpersoncode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekpersoncode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekpersoncode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekpersoncode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekpersoncode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekpersoncode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekpersoncode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekpersoncode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekpersoncode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekpersoncode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekpersoncode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekpersoncode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekpersoncode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekpersoncode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpersoncode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekpersoncode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekpersoncode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekpersoncode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekpersoncode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekpersoncode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Personcode, Me.Personname})
        Me.GridViewSeekpersoncode.GridControl = Me.GridControlSeekpersoncode
        Me.GridViewSeekpersoncode.Name = "GridViewSeekpersoncode"
        Me.GridViewSeekpersoncode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekpersoncode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekpersoncode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekpersoncode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekpersoncode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekpersoncode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekpersoncode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekpersoncode.OptionsView.ShowIndicator = False
        Me.GridViewSeekpersoncode.PaintStyleName = "Office2003"
        '
        'Personcode
        '
        Me.Personcode.Caption = "รหัสพนักงาน"
        Me.Personcode.FieldName = "Personcode"
        Me.Personcode.Name = "Personcode"
        Me.Personcode.OptionsColumn.AllowEdit = False
        Me.Personcode.OptionsColumn.AllowFocus = False
        Me.Personcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Personcode.OptionsFilter.AllowAutoFilter = False
        Me.Personcode.OptionsFilter.AllowFilter = False
        Me.Personcode.Visible = True
        Me.Personcode.VisibleIndex = 0
        Me.Personcode.Width = 140
        '
        'Personname
        '
        Me.Personname.Caption = "ชื่อ - นามสกุล"
        Me.Personname.FieldName = "Personname"
        Me.Personname.Name = "Personname"
        Me.Personname.OptionsColumn.AllowEdit = False
        Me.Personname.OptionsColumn.AllowFocus = False
        Me.Personname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Personname.OptionsFilter.AllowAutoFilter = False
        Me.Personname.OptionsFilter.AllowFilter = False
        Me.Personname.Visible = True
        Me.Personname.VisibleIndex = 1
        Me.Personname.Width = 564
        '
        'RepositoryItemCalcEdit19
        '
        Me.RepositoryItemCalcEdit19.AutoHeight = False
        Me.RepositoryItemCalcEdit19.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit19.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        Me.RepositoryItemCalcEdit20.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        Me.RepositoryItemCalcEdit21.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        Me.RepositoryItemCalcEdit22.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        Me.RepositoryItemCalcEdit23.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        Me.RepositoryItemCalcEdit24.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        'Frm_personcode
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
        Me.Name = "Frm_personcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสพนักงาน"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPagePersoncode.ResumeLayout(False)
        Me.TabPagePersoncode.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPersonphoneno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekpersoncode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekpersoncode, System.ComponentModel.ISupportInitialize).EndInit()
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
