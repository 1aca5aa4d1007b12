Partial Class Frm_promotionreduce
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_promotionreduce))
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
        Me.LbPromotiondes = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbPromotioncode = New System.Windows.Forms.Label()
        Me.TxtPromotioncode = New System.Windows.Forms.TextBox()
        Me.TxtPromotiondes = New System.Windows.Forms.TextBox()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.LbPromotionexp = New System.Windows.Forms.Label()
        Me.ComboPromotionexp = New System.Windows.Forms.ComboBox()
        Me.LbProtype = New System.Windows.Forms.Label()
        Me.ComboProtype = New System.Windows.Forms.ComboBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Procode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpProcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Prodes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Provalue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpProvalue = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Procalc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpProcalc = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Proreduceby = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpProreduceby = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Proreduce = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpProreduce = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpMapriceA = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpSetreducemoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpFreequan = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpMapriceE = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpMacut = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.BtnAditem = New System.Windows.Forms.Button()
        Me.BtnDeleteitem = New System.Windows.Forms.Button()
        Me.TxtProbeginday = New DevExpress.XtraEditors.DateEdit()
        Me.LbProbeginday = New System.Windows.Forms.Label()
        Me.TxtProendday = New DevExpress.XtraEditors.DateEdit()
        Me.LbProendday = New System.Windows.Forms.Label()
        Me.LbProcondition = New System.Windows.Forms.Label()
        Me.TxtProcondition1 = New System.Windows.Forms.TextBox()
        Me.TxtProcondition2 = New System.Windows.Forms.TextBox()
        Me.TxtProcondition3 = New System.Windows.Forms.TextBox()
        Me.ComboProformember = New System.Windows.Forms.ComboBox()
        Me.LbProformember = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekpromotioncode = New System.Windows.Forms.Button()
        Me.TxtSeekpromotioncode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekpromotioncode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekpromotioncode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Promotioncode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Promotiondes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit19 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit20 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit21 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit22 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit23 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit24 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.ToolStrip.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpProcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpProvalue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpProcalc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpProreduceby, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpProreduce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSetreducemoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpFreequan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMacut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtProbeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtProbeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtProendday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtProendday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekpromotioncode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekpromotioncode, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'LbPromotiondes
        '
        Me.LbPromotiondes.AutoSize = True
        Me.LbPromotiondes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPromotiondes.Location = New System.Drawing.Point(8, 40)
        Me.LbPromotiondes.Name = "LbPromotiondes"
        Me.LbPromotiondes.Size = New System.Drawing.Size(61, 13)
        Me.LbPromotiondes.TabIndex = 68
        Me.LbPromotiondes.Text = "รายละเอียด"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(131, 145)
        Me.TxtComments.MaxLength = 255
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(433, 20)
        Me.TxtComments.TabIndex = 10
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
        'LbPromotioncode
        '
        Me.LbPromotioncode.AutoSize = True
        Me.LbPromotioncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPromotioncode.Location = New System.Drawing.Point(8, 15)
        Me.LbPromotioncode.Name = "LbPromotioncode"
        Me.LbPromotioncode.Size = New System.Drawing.Size(71, 13)
        Me.LbPromotioncode.TabIndex = 66
        Me.LbPromotioncode.Text = "รหัสโปรโมชั่น"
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
        'TxtPromotiondes
        '
        Me.TxtPromotiondes.Location = New System.Drawing.Point(131, 38)
        Me.TxtPromotiondes.MaxLength = 200
        Me.TxtPromotiondes.Name = "TxtPromotiondes"
        Me.TxtPromotiondes.Size = New System.Drawing.Size(433, 20)
        Me.TxtPromotiondes.TabIndex = 1
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(8, 148)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 71
        Me.LbComments.Text = "หมายเหตุ"
        '
        'LbPromotionexp
        '
        Me.LbPromotionexp.AutoSize = True
        Me.LbPromotionexp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPromotionexp.Location = New System.Drawing.Point(696, 40)
        Me.LbPromotionexp.Name = "LbPromotionexp"
        Me.LbPromotionexp.Size = New System.Drawing.Size(112, 13)
        Me.LbPromotionexp.TabIndex = 91
        Me.LbPromotionexp.Text = "โปรโมชั่นมีวันหมดอายุ"
        '
        'ComboPromotionexp
        '
        Me.ComboPromotionexp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPromotionexp.FormattingEnabled = True
        Me.ComboPromotionexp.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboPromotionexp.Location = New System.Drawing.Point(823, 37)
        Me.ComboPromotionexp.Name = "ComboPromotionexp"
        Me.ComboPromotionexp.Size = New System.Drawing.Size(165, 21)
        Me.ComboPromotionexp.TabIndex = 2
        '
        'LbProtype
        '
        Me.LbProtype.AutoSize = True
        Me.LbProtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProtype.Location = New System.Drawing.Point(696, 122)
        Me.LbProtype.Name = "LbProtype"
        Me.LbProtype.Size = New System.Drawing.Size(88, 13)
        Me.LbProtype.TabIndex = 93
        Me.LbProtype.Text = "เงื่อนไขโปรโมชั่น"
        '
        'ComboProtype
        '
        Me.ComboProtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProtype.FormattingEnabled = True
        Me.ComboProtype.Items.AddRange(New Object() {"R1 = ส่วนลดรวมท้ายเอกสาร", "R2 = ลดตามกลุ่มสินค้า", "R3 = ลดตามรหัสสินค้า", "R4 = ข้อความเตือน"})
        Me.ComboProtype.Location = New System.Drawing.Point(823, 119)
        Me.ComboProtype.Name = "ComboProtype"
        Me.ComboProtype.Size = New System.Drawing.Size(165, 21)
        Me.ComboProtype.TabIndex = 9
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 173)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpMapriceA, Me.RpProreduce, Me.RpSetreducemoney, Me.RpFreequan, Me.RpMapriceE, Me.RpMacut, Me.RpProcode, Me.RpProreduceby, Me.RpProcalc, Me.RpProvalue})
        Me.GridControl.Size = New System.Drawing.Size(980, 578)
        Me.GridControl.TabIndex = 11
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Procode, Me.Prodes, Me.Provalue, Me.Procalc, Me.Proreduceby, Me.Proreduce})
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
        'Proreduceby
        '
        Me.Proreduceby.Caption = "ชนิดการลด"
        Me.Proreduceby.ColumnEdit = Me.RpProreduceby
        Me.Proreduceby.FieldName = "Proreduceby"
        Me.Proreduceby.Name = "Proreduceby"
        Me.Proreduceby.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Proreduceby.OptionsFilter.AllowAutoFilter = False
        Me.Proreduceby.OptionsFilter.AllowFilter = False
        Me.Proreduceby.Visible = True
        Me.Proreduceby.VisibleIndex = 4
        Me.Proreduceby.Width = 121
        '
        'RpProreduceby
        '
        Me.RpProreduceby.AutoHeight = False
        Me.RpProreduceby.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpProreduceby.Items.AddRange(New Object() {"1 = ลดเป็น %", "2 = ลดเป็นจำนวนเงิน"})
        Me.RpProreduceby.Name = "RpProreduceby"
        '
        'Proreduce
        '
        Me.Proreduce.Caption = "จ.น.เงิน หรือ % ที่ลด"
        Me.Proreduce.ColumnEdit = Me.RpProreduce
        Me.Proreduce.DisplayFormat.FormatString = "n2"
        Me.Proreduce.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Proreduce.FieldName = "Proreduce"
        Me.Proreduce.Name = "Proreduce"
        Me.Proreduce.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Proreduce.OptionsFilter.AllowAutoFilter = False
        Me.Proreduce.OptionsFilter.AllowFilter = False
        Me.Proreduce.Visible = True
        Me.Proreduce.VisibleIndex = 5
        Me.Proreduce.Width = 129
        '
        'RpProreduce
        '
        Me.RpProreduce.AutoHeight = False
        Me.RpProreduce.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpProreduce.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpProreduce.DisplayFormat.FormatString = "n2"
        Me.RpProreduce.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpProreduce.EditFormat.FormatString = "n2"
        Me.RpProreduce.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpProreduce.Mask.EditMask = "n2"
        Me.RpProreduce.Name = "RpProreduce"
        '
        'RpMapriceA
        '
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
        'RpSetreducemoney
        '
        Me.RpSetreducemoney.AutoHeight = False
        Me.RpSetreducemoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpSetreducemoney.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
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
        Me.RpFreequan.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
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
        Me.RpMapriceE.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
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
        Me.RpMacut.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpMacut.DisplayFormat.FormatString = "n2"
        Me.RpMacut.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMacut.EditFormat.FormatString = "n2"
        Me.RpMacut.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMacut.Mask.EditMask = "n2"
        Me.RpMacut.Name = "RpMacut"
        '
        'BtnAditem
        '
        Me.BtnAditem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAditem.Location = New System.Drawing.Point(8, 757)
        Me.BtnAditem.Name = "BtnAditem"
        Me.BtnAditem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAditem.TabIndex = 97
        Me.BtnAditem.TabStop = False
        Me.BtnAditem.Text = "+"
        Me.BtnAditem.UseVisualStyleBackColor = True
        '
        'BtnDeleteitem
        '
        Me.BtnDeleteitem.ForeColor = System.Drawing.Color.Red
        Me.BtnDeleteitem.Location = New System.Drawing.Point(41, 757)
        Me.BtnDeleteitem.Name = "BtnDeleteitem"
        Me.BtnDeleteitem.Size = New System.Drawing.Size(27, 23)
        Me.BtnDeleteitem.TabIndex = 98
        Me.BtnDeleteitem.TabStop = False
        Me.BtnDeleteitem.Text = "-"
        Me.BtnDeleteitem.UseVisualStyleBackColor = True
        '
        'TxtProbeginday
        '
        Me.TxtProbeginday.EditValue = Nothing
        Me.TxtProbeginday.Location = New System.Drawing.Point(376, 64)
        Me.TxtProbeginday.Name = "TxtProbeginday"
        Me.TxtProbeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtProbeginday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtProbeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtProbeginday.Size = New System.Drawing.Size(188, 20)
        Me.TxtProbeginday.TabIndex = 4
        '
        'LbProbeginday
        '
        Me.LbProbeginday.AutoSize = True
        Me.LbProbeginday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProbeginday.Location = New System.Drawing.Point(312, 67)
        Me.LbProbeginday.Name = "LbProbeginday"
        Me.LbProbeginday.Size = New System.Drawing.Size(46, 13)
        Me.LbProbeginday.TabIndex = 102
        Me.LbProbeginday.Text = "วันที่เริ่ม"
        '
        'TxtProendday
        '
        Me.TxtProendday.EditValue = Nothing
        Me.TxtProendday.Location = New System.Drawing.Point(823, 64)
        Me.TxtProendday.Name = "TxtProendday"
        Me.TxtProendday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtProendday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtProendday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtProendday.Size = New System.Drawing.Size(165, 20)
        Me.TxtProendday.TabIndex = 5
        '
        'LbProendday
        '
        Me.LbProendday.AutoSize = True
        Me.LbProendday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProendday.Location = New System.Drawing.Point(696, 67)
        Me.LbProendday.Name = "LbProendday"
        Me.LbProendday.Size = New System.Drawing.Size(55, 13)
        Me.LbProendday.TabIndex = 104
        Me.LbProendday.Text = "วันที่สิ้นสุด"
        '
        'LbProcondition
        '
        Me.LbProcondition.AutoSize = True
        Me.LbProcondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProcondition.Location = New System.Drawing.Point(8, 96)
        Me.LbProcondition.Name = "LbProcondition"
        Me.LbProcondition.Size = New System.Drawing.Size(72, 13)
        Me.LbProcondition.TabIndex = 106
        Me.LbProcondition.Text = "เงื่อนไขพิเศษ"
        '
        'TxtProcondition1
        '
        Me.TxtProcondition1.Location = New System.Drawing.Point(131, 93)
        Me.TxtProcondition1.MaxLength = 200
        Me.TxtProcondition1.Name = "TxtProcondition1"
        Me.TxtProcondition1.Size = New System.Drawing.Size(433, 20)
        Me.TxtProcondition1.TabIndex = 6
        '
        'TxtProcondition2
        '
        Me.TxtProcondition2.Location = New System.Drawing.Point(570, 93)
        Me.TxtProcondition2.MaxLength = 200
        Me.TxtProcondition2.Name = "TxtProcondition2"
        Me.TxtProcondition2.Size = New System.Drawing.Size(418, 20)
        Me.TxtProcondition2.TabIndex = 7
        '
        'TxtProcondition3
        '
        Me.TxtProcondition3.Location = New System.Drawing.Point(131, 119)
        Me.TxtProcondition3.MaxLength = 200
        Me.TxtProcondition3.Name = "TxtProcondition3"
        Me.TxtProcondition3.Size = New System.Drawing.Size(433, 20)
        Me.TxtProcondition3.TabIndex = 8
        '
        'ComboProformember
        '
        Me.ComboProformember.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProformember.FormattingEnabled = True
        Me.ComboProformember.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboProformember.Location = New System.Drawing.Point(131, 64)
        Me.ComboProformember.Name = "ComboProformember"
        Me.ComboProformember.Size = New System.Drawing.Size(175, 21)
        Me.ComboProformember.TabIndex = 3
        '
        'LbProformember
        '
        Me.LbProformember.AutoSize = True
        Me.LbProformember.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProformember.Location = New System.Drawing.Point(8, 67)
        Me.LbProformember.Name = "LbProformember"
        Me.LbProformember.Size = New System.Drawing.Size(70, 13)
        Me.LbProformember.TabIndex = 112
        Me.LbProformember.Text = "สำหรับสมาชิก"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "view.png")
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
        Me.TabControl.TabIndex = 113
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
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
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลโปรโมชั่นส่วนลด"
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
        'TabControlFHD
        '
        Me.TabControlFHD.Controls.Add(Me.TabPage4)
        Me.TabControlFHD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlFHD.ImageList = Me.ImageList
        Me.TabControlFHD.Location = New System.Drawing.Point(1004, 31)
        Me.TabControlFHD.Name = "TabControlFHD"
        Me.TabControlFHD.SelectedIndex = 0
        Me.TabControlFHD.Size = New System.Drawing.Size(735, 810)
        Me.TabControlFHD.TabIndex = 114
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekpromotioncode)
        Me.TabPage4.Controls.Add(Me.TxtSeekpromotioncode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekpromotioncode)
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
        'BtnSeekpromotioncode
        '
        Me.BtnSeekpromotioncode.Image = CType(resources.GetObject("BtnSeekpromotioncode.Image"), System.Drawing.Image)
        Me.BtnSeekpromotioncode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekpromotioncode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekpromotioncode.Name = "BtnSeekpromotioncode"
        Me.BtnSeekpromotioncode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekpromotioncode.TabIndex = 116
        Me.BtnSeekpromotioncode.Text = "ค้น (F7)"
        Me.BtnSeekpromotioncode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekpromotioncode.UseVisualStyleBackColor = True
        '
        'TxtSeekpromotioncode
        '
        Me.TxtSeekpromotioncode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekpromotioncode.MaxLength = 200
        Me.TxtSeekpromotioncode.Name = "TxtSeekpromotioncode"
        Me.TxtSeekpromotioncode.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekpromotioncode.TabIndex = 115
        '
        'GridControlSeekpromotioncode
        '
        Me.GridControlSeekpromotioncode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekpromotioncode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekpromotioncode.MainView = Me.GridViewSeekpromotioncode
        Me.GridControlSeekpromotioncode.Name = "GridControlSeekpromotioncode"
        Me.GridControlSeekpromotioncode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit19, Me.RepositoryItemCalcEdit20, Me.RepositoryItemCalcEdit21, Me.RepositoryItemCalcEdit22, Me.RepositoryItemCalcEdit23, Me.RepositoryItemCalcEdit24, Me.RepositoryItemButtonEdit1})
        Me.GridControlSeekpromotioncode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekpromotioncode.TabIndex = 114
        Me.GridControlSeekpromotioncode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekpromotioncode})
        '
        'GridViewSeekpromotioncode
        '
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekpromotioncode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekpromotioncode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekpromotioncode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekpromotioncode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekpromotioncode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekpromotioncode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekpromotioncode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekpromotioncode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekpromotioncode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekpromotioncode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekpromotioncode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekpromotioncode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekpromotioncode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekpromotioncode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekpromotioncode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekpromotioncode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekpromotioncode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekpromotioncode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekpromotioncode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekpromotioncode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekpromotioncode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekpromotioncode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekpromotioncode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekpromotioncode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekpromotioncode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Promotioncode, Me.Promotiondes})
        Me.GridViewSeekpromotioncode.GridControl = Me.GridControlSeekpromotioncode
        Me.GridViewSeekpromotioncode.Name = "GridViewSeekpromotioncode"
        Me.GridViewSeekpromotioncode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekpromotioncode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekpromotioncode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekpromotioncode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekpromotioncode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekpromotioncode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekpromotioncode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekpromotioncode.OptionsView.ShowIndicator = False
        Me.GridViewSeekpromotioncode.PaintStyleName = "Office2003"
        '
        'Promotioncode
        '
        Me.Promotioncode.Caption = "รหัสโปรโมชั่น"
        Me.Promotioncode.FieldName = "Promotioncode"
        Me.Promotioncode.Name = "Promotioncode"
        Me.Promotioncode.OptionsColumn.AllowEdit = False
        Me.Promotioncode.OptionsColumn.AllowFocus = False
        Me.Promotioncode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Promotioncode.OptionsFilter.AllowAutoFilter = False
        Me.Promotioncode.OptionsFilter.AllowFilter = False
        Me.Promotioncode.Visible = True
        Me.Promotioncode.VisibleIndex = 0
        Me.Promotioncode.Width = 140
        '
        'Promotiondes
        '
        Me.Promotiondes.Caption = "รายละเอียด"
        Me.Promotiondes.FieldName = "Promotiondes"
        Me.Promotiondes.Name = "Promotiondes"
        Me.Promotiondes.OptionsColumn.AllowEdit = False
        Me.Promotiondes.OptionsColumn.AllowFocus = False
        Me.Promotiondes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Promotiondes.OptionsFilter.AllowAutoFilter = False
        Me.Promotiondes.OptionsFilter.AllowFilter = False
        Me.Promotiondes.Visible = True
        Me.Promotiondes.VisibleIndex = 1
        Me.Promotiondes.Width = 564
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
        'Frm_promotionreduce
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
        Me.Name = "Frm_promotionreduce"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกโปรโมชั่นส่วนลด"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpProcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpProvalue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpProcalc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpProreduceby, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpProreduce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSetreducemoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpFreequan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMacut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtProbeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtProbeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtProendday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtProendday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekpromotioncode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekpromotioncode, System.ComponentModel.ISupportInitialize).EndInit()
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
