Partial Class Frm_arpay
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_arpay))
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
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbDocno = New System.Windows.Forms.Label()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.LbArname = New System.Windows.Forms.Label()
        Me.TxtArname = New System.Windows.Forms.TextBox()
        Me.LbAraddr = New System.Windows.Forms.Label()
        Me.TxtAraddr1 = New System.Windows.Forms.TextBox()
        Me.TxtAraddr2 = New System.Windows.Forms.TextBox()
        Me.TxtArtel = New System.Windows.Forms.TextBox()
        Me.LbArtel = New System.Windows.Forms.Label()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Refdoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpRefdoc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Taxdoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTaxdoc = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Dateline = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpDateline = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.Totalmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalmoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Totalpayment = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalpayment = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Totalcredit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalcredit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Paymoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpPaymoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Reduceitempercent = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Reduceitemmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpReduceitemmoney = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Taxcostpercent = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Taxcostmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTaxcostmoney = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Plusmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpPlusmoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Receivemoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpReceivemoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Remainmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpRemainmoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpChkpay = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.TxtTotalpaymoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalpaymoney = New System.Windows.Forms.Label()
        Me.LbTotaltaxcost = New System.Windows.Forms.Label()
        Me.TxtTotaltaxcost = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalplusmoney = New System.Windows.Forms.Label()
        Me.TxtTotalplusmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtRefarinvoice = New System.Windows.Forms.TextBox()
        Me.LbRefarinvoice = New System.Windows.Forms.Label()
        Me.BtnRefarinvoice = New System.Windows.Forms.Button()
        Me.LbBranchcode = New System.Windows.Forms.Label()
        Me.TxtBranchcode = New System.Windows.Forms.TextBox()
        Me.LbTaxid = New System.Windows.Forms.Label()
        Me.TxtTaxid = New System.Windows.Forms.TextBox()
        Me.LbAremail = New System.Windows.Forms.Label()
        Me.TxtAremail = New System.Windows.Forms.TextBox()
        Me.TxtPaymoney = New DevExpress.XtraEditors.CalcEdit()
        Me.BtnCalcPay = New System.Windows.Forms.Button()
        Me.BtnAddMoney = New System.Windows.Forms.Button()
        Me.TxtTotalreceivemoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalreceivemoney = New System.Windows.Forms.Label()
        Me.TxtTotalreduceitem = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalreduceitem = New System.Windows.Forms.Label()
        Me.LbArfax = New System.Windows.Forms.Label()
        Me.TxtArfax = New System.Windows.Forms.TextBox()
        Me.TxtTimes = New System.Windows.Forms.MaskedTextBox()
        Me.LbTimes = New System.Windows.Forms.Label()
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
        Me.BtnSeekarpay = New System.Windows.Forms.Button()
        Me.TxtSeekarpay = New System.Windows.Forms.TextBox()
        Me.GridControlSeekarpay = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekarpay = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Days = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Docno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalreceivemoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpSeekAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpRefdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTaxdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDateline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDateline.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalpayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalcredit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPaymoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTaxcostmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPlusmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpReceivemoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpRemainmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpChkpay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalpaymoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotaltaxcost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalplusmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtPaymoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalreceivemoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalreduceitem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlSeekarpay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekarpay, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TxtDocno
        '
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.Location = New System.Drawing.Point(95, 12)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(146, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(280, 10)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 3
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbDocno
        '
        Me.LbDocno.AutoSize = True
        Me.LbDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocno.Location = New System.Drawing.Point(7, 15)
        Me.LbDocno.Name = "LbDocno"
        Me.LbDocno.Size = New System.Drawing.Size(66, 13)
        Me.LbDocno.TabIndex = 69
        Me.LbDocno.Text = "เลขที่เอกสาร"
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(247, 10)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 2
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'LbDays
        '
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(319, 16)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(65, 13)
        Me.LbDays.TabIndex = 71
        Me.LbDays.Text = "วันที่"
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(384, 13)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(118, 20)
        Me.TxtDays.TabIndex = 1
        '
        'LbArname
        '
        Me.LbArname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArname.Location = New System.Drawing.Point(319, 93)
        Me.LbArname.Name = "LbArname"
        Me.LbArname.Size = New System.Drawing.Size(59, 13)
        Me.LbArname.TabIndex = 73
        Me.LbArname.Text = "ชื่อลูกค้า"
        '
        'TxtArname
        '
        Me.TxtArname.Location = New System.Drawing.Point(384, 90)
        Me.TxtArname.MaxLength = 150
        Me.TxtArname.Name = "TxtArname"
        Me.TxtArname.Size = New System.Drawing.Size(487, 20)
        Me.TxtArname.TabIndex = 7
        '
        'LbAraddr
        '
        Me.LbAraddr.AutoSize = True
        Me.LbAraddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAraddr.Location = New System.Drawing.Point(7, 119)
        Me.LbAraddr.Name = "LbAraddr"
        Me.LbAraddr.Size = New System.Drawing.Size(27, 13)
        Me.LbAraddr.TabIndex = 75
        Me.LbAraddr.Text = "ที่อยู่"
        '
        'TxtAraddr1
        '
        Me.TxtAraddr1.Location = New System.Drawing.Point(95, 116)
        Me.TxtAraddr1.MaxLength = 100
        Me.TxtAraddr1.Name = "TxtAraddr1"
        Me.TxtAraddr1.Size = New System.Drawing.Size(407, 20)
        Me.TxtAraddr1.TabIndex = 8
        '
        'TxtAraddr2
        '
        Me.TxtAraddr2.Location = New System.Drawing.Point(508, 116)
        Me.TxtAraddr2.MaxLength = 100
        Me.TxtAraddr2.Name = "TxtAraddr2"
        Me.TxtAraddr2.Size = New System.Drawing.Size(480, 20)
        Me.TxtAraddr2.TabIndex = 9
        '
        'TxtArtel
        '
        Me.TxtArtel.Location = New System.Drawing.Point(710, 142)
        Me.TxtArtel.MaxLength = 100
        Me.TxtArtel.Name = "TxtArtel"
        Me.TxtArtel.Size = New System.Drawing.Size(278, 20)
        Me.TxtArtel.TabIndex = 12
        '
        'LbArtel
        '
        Me.LbArtel.AutoSize = True
        Me.LbArtel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtel.Location = New System.Drawing.Point(652, 145)
        Me.LbArtel.Name = "LbArtel"
        Me.LbArtel.Size = New System.Drawing.Size(48, 13)
        Me.LbArtel.TabIndex = 79
        Me.LbArtel.Text = "โทรศัพท์"
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(652, 171)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 80
        Me.LbComments.Text = "หมายเหตุ"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(710, 168)
        Me.TxtComments.MaxLength = 255
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(278, 20)
        Me.TxtComments.TabIndex = 15
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(10, 194)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpRefdoc, Me.RpReduceitemmoney, Me.RpPlusmoney, Me.RpRemainmoney, Me.RpTaxdoc, Me.RpReceivemoney, Me.RpDateline, Me.RpPaymoney, Me.RpTotalcredit, Me.RpTotalpayment, Me.RpTotalmoney, Me.RpTaxcostmoney, Me.RpChkpay})
        Me.GridControl.Size = New System.Drawing.Size(978, 554)
        Me.GridControl.TabIndex = 16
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Refdoc, Me.Taxdoc, Me.Dateline, Me.Totalmoney, Me.Totalpayment, Me.Totalcredit, Me.Paymoney, Me.Reduceitempercent, Me.Reduceitemmoney, Me.Taxcostpercent, Me.Taxcostmoney, Me.Plusmoney, Me.Receivemoney, Me.Remainmoney})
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
        'Refdoc
        '
        Me.Refdoc.Caption = "เลขที่การขาย"
        Me.Refdoc.ColumnEdit = Me.RpRefdoc
        Me.Refdoc.FieldName = "Refdoc"
        Me.Refdoc.Name = "Refdoc"
        Me.Refdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Refdoc.OptionsFilter.AllowAutoFilter = False
        Me.Refdoc.OptionsFilter.AllowFilter = False
        Me.Refdoc.Visible = True
        Me.Refdoc.VisibleIndex = 0
        Me.Refdoc.Width = 76
        '
        'RpRefdoc
        '
        Me.RpRefdoc.AutoHeight = False
        Me.RpRefdoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpRefdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpRefdoc.Name = "RpRefdoc"
        '
        'Taxdoc
        '
        Me.Taxdoc.Caption = "เลขที่ใบเสร็จ"
        Me.Taxdoc.ColumnEdit = Me.RpTaxdoc
        Me.Taxdoc.FieldName = "Taxdoc"
        Me.Taxdoc.Name = "Taxdoc"
        Me.Taxdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Taxdoc.OptionsFilter.AllowAutoFilter = False
        Me.Taxdoc.OptionsFilter.AllowFilter = False
        Me.Taxdoc.Visible = True
        Me.Taxdoc.VisibleIndex = 1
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
        Me.Dateline.VisibleIndex = 2
        Me.Dateline.Width = 72
        '
        'RpDateline
        '
        Me.RpDateline.AutoHeight = False
        Me.RpDateline.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpDateline.Name = "RpDateline"
        Me.RpDateline.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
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
        Me.Totalmoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Totalmoney.Visible = True
        Me.Totalmoney.VisibleIndex = 3
        Me.Totalmoney.Width = 66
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
        Me.Totalpayment.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Totalpayment.Visible = True
        Me.Totalpayment.VisibleIndex = 4
        Me.Totalpayment.Width = 64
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
        Me.Totalcredit.VisibleIndex = 5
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
        'Paymoney
        '
        Me.Paymoney.Caption = "ยอดชำระ"
        Me.Paymoney.ColumnEdit = Me.RpPaymoney
        Me.Paymoney.DisplayFormat.FormatString = "n2"
        Me.Paymoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Paymoney.FieldName = "Paymoney"
        Me.Paymoney.Name = "Paymoney"
        Me.Paymoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Paymoney.OptionsFilter.AllowAutoFilter = False
        Me.Paymoney.OptionsFilter.AllowFilter = False
        Me.Paymoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Paymoney.Visible = True
        Me.Paymoney.VisibleIndex = 6
        Me.Paymoney.Width = 65
        '
        'RpPaymoney
        '
        Me.RpPaymoney.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpPaymoney.AutoHeight = False
        Me.RpPaymoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpPaymoney.DisplayFormat.FormatString = "n2"
        Me.RpPaymoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPaymoney.EditFormat.FormatString = "n2"
        Me.RpPaymoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPaymoney.Mask.EditMask = "n2"
        Me.RpPaymoney.Name = "RpPaymoney"
        '
        'Reduceitempercent
        '
        Me.Reduceitempercent.Caption = "ส่วนลด %"
        Me.Reduceitempercent.FieldName = "Reduceitempercent"
        Me.Reduceitempercent.Name = "Reduceitempercent"
        Me.Reduceitempercent.Width = 40
        '
        'Reduceitemmoney
        '
        Me.Reduceitemmoney.Caption = "ส่วนลด"
        Me.Reduceitemmoney.ColumnEdit = Me.RpReduceitemmoney
        Me.Reduceitemmoney.DisplayFormat.FormatString = "n2"
        Me.Reduceitemmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Reduceitemmoney.FieldName = "Reduceitemmoney"
        Me.Reduceitemmoney.Name = "Reduceitemmoney"
        Me.Reduceitemmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Reduceitemmoney.OptionsFilter.AllowAutoFilter = False
        Me.Reduceitemmoney.OptionsFilter.AllowFilter = False
        Me.Reduceitemmoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Reduceitemmoney.Visible = True
        Me.Reduceitemmoney.VisibleIndex = 7
        Me.Reduceitemmoney.Width = 59
        '
        'RpReduceitemmoney
        '
        Me.RpReduceitemmoney.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpReduceitemmoney.AutoHeight = False
        Me.RpReduceitemmoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpReduceitemmoney.DisplayFormat.FormatString = "n2"
        Me.RpReduceitemmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduceitemmoney.EditFormat.FormatString = "n2"
        Me.RpReduceitemmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduceitemmoney.Mask.EditMask = "n2"
        Me.RpReduceitemmoney.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RpReduceitemmoney.Name = "RpReduceitemmoney"
        '
        'Taxcostpercent
        '
        Me.Taxcostpercent.Caption = "หัก ณ ที่จ่าย %"
        Me.Taxcostpercent.FieldName = "Taxcostpercent"
        Me.Taxcostpercent.Name = "Taxcostpercent"
        Me.Taxcostpercent.Width = 40
        '
        'Taxcostmoney
        '
        Me.Taxcostmoney.Caption = "หัก ณ ที่จ่าย"
        Me.Taxcostmoney.ColumnEdit = Me.RpTaxcostmoney
        Me.Taxcostmoney.DisplayFormat.FormatString = "n2"
        Me.Taxcostmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Taxcostmoney.FieldName = "Taxcostmoney"
        Me.Taxcostmoney.Name = "Taxcostmoney"
        Me.Taxcostmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Taxcostmoney.OptionsFilter.AllowAutoFilter = False
        Me.Taxcostmoney.OptionsFilter.AllowFilter = False
        Me.Taxcostmoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Taxcostmoney.Visible = True
        Me.Taxcostmoney.VisibleIndex = 8
        '
        'RpTaxcostmoney
        '
        Me.RpTaxcostmoney.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpTaxcostmoney.AutoHeight = False
        Me.RpTaxcostmoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpTaxcostmoney.DisplayFormat.FormatString = "n2"
        Me.RpTaxcostmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTaxcostmoney.EditFormat.FormatString = "n2"
        Me.RpTaxcostmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTaxcostmoney.Mask.EditMask = "n2"
        Me.RpTaxcostmoney.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RpTaxcostmoney.Name = "RpTaxcostmoney"
        '
        'Plusmoney
        '
        Me.Plusmoney.Caption = "เงินเพิ่ม"
        Me.Plusmoney.ColumnEdit = Me.RpPlusmoney
        Me.Plusmoney.DisplayFormat.FormatString = "n2"
        Me.Plusmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Plusmoney.FieldName = "Plusmoney"
        Me.Plusmoney.Name = "Plusmoney"
        Me.Plusmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Plusmoney.OptionsFilter.AllowAutoFilter = False
        Me.Plusmoney.OptionsFilter.AllowFilter = False
        Me.Plusmoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Plusmoney.Visible = True
        Me.Plusmoney.VisibleIndex = 9
        Me.Plusmoney.Width = 60
        '
        'RpPlusmoney
        '
        Me.RpPlusmoney.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpPlusmoney.AutoHeight = False
        Me.RpPlusmoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpPlusmoney.DisplayFormat.FormatString = "n2"
        Me.RpPlusmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPlusmoney.EditFormat.FormatString = "n2"
        Me.RpPlusmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPlusmoney.Mask.EditMask = "n2"
        Me.RpPlusmoney.Name = "RpPlusmoney"
        '
        'Receivemoney
        '
        Me.Receivemoney.Caption = "รับสุทธิ"
        Me.Receivemoney.ColumnEdit = Me.RpReceivemoney
        Me.Receivemoney.DisplayFormat.FormatString = "n2"
        Me.Receivemoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Receivemoney.FieldName = "Receivemoney"
        Me.Receivemoney.Name = "Receivemoney"
        Me.Receivemoney.OptionsColumn.AllowEdit = False
        Me.Receivemoney.OptionsColumn.AllowFocus = False
        Me.Receivemoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Receivemoney.OptionsFilter.AllowAutoFilter = False
        Me.Receivemoney.OptionsFilter.AllowFilter = False
        Me.Receivemoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Receivemoney.Visible = True
        Me.Receivemoney.VisibleIndex = 10
        Me.Receivemoney.Width = 60
        '
        'RpReceivemoney
        '
        Me.RpReceivemoney.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpReceivemoney.AutoHeight = False
        Me.RpReceivemoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpReceivemoney.DisplayFormat.FormatString = "n2"
        Me.RpReceivemoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReceivemoney.EditFormat.FormatString = "n2"
        Me.RpReceivemoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReceivemoney.Mask.EditMask = "n2"
        Me.RpReceivemoney.Name = "RpReceivemoney"
        '
        'Remainmoney
        '
        Me.Remainmoney.Caption = "คงค้างสุทธิ"
        Me.Remainmoney.ColumnEdit = Me.RpRemainmoney
        Me.Remainmoney.DisplayFormat.FormatString = "n2"
        Me.Remainmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Remainmoney.FieldName = "Remainmoney"
        Me.Remainmoney.Name = "Remainmoney"
        Me.Remainmoney.OptionsColumn.AllowEdit = False
        Me.Remainmoney.OptionsColumn.AllowFocus = False
        Me.Remainmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Remainmoney.OptionsFilter.AllowAutoFilter = False
        Me.Remainmoney.OptionsFilter.AllowFilter = False
        Me.Remainmoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Remainmoney.Visible = True
        Me.Remainmoney.VisibleIndex = 11
        Me.Remainmoney.Width = 77
        '
        'RpRemainmoney
        '
        Me.RpRemainmoney.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpRemainmoney.AutoHeight = False
        Me.RpRemainmoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpRemainmoney.DisplayFormat.FormatString = "n2"
        Me.RpRemainmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpRemainmoney.EditFormat.FormatString = "n2"
        Me.RpRemainmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpRemainmoney.Mask.EditMask = "n2"
        Me.RpRemainmoney.Name = "RpRemainmoney"
        '
        'RpChkpay
        '
        Me.RpChkpay.AutoHeight = False
        Me.RpChkpay.Name = "RpChkpay"
        Me.RpChkpay.ValueChecked = "Y"
        Me.RpChkpay.ValueUnchecked = "N"
        '
        'TxtTotalpaymoney
        '
        Me.TxtTotalpaymoney.Location = New System.Drawing.Point(135, 754)
        Me.TxtTotalpaymoney.Name = "TxtTotalpaymoney"
        Me.TxtTotalpaymoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalpaymoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtTotalpaymoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalpaymoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalpaymoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalpaymoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalpaymoney.Properties.Mask.EditMask = "n2"
        Me.TxtTotalpaymoney.Size = New System.Drawing.Size(115, 20)
        Me.TxtTotalpaymoney.TabIndex = 17
        '
        'LbTotalpaymoney
        '
        Me.LbTotalpaymoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalpaymoney.Location = New System.Drawing.Point(77, 757)
        Me.LbTotalpaymoney.Name = "LbTotalpaymoney"
        Me.LbTotalpaymoney.Size = New System.Drawing.Size(52, 13)
        Me.LbTotalpaymoney.TabIndex = 82
        Me.LbTotalpaymoney.Text = "รวมเงิน"
        Me.LbTotalpaymoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbTotaltaxcost
        '
        Me.LbTotaltaxcost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaltaxcost.Location = New System.Drawing.Point(448, 757)
        Me.LbTotaltaxcost.Name = "LbTotaltaxcost"
        Me.LbTotaltaxcost.Size = New System.Drawing.Size(70, 13)
        Me.LbTotaltaxcost.TabIndex = 83
        Me.LbTotaltaxcost.Text = "หัก ณ ที่จ่าย"
        Me.LbTotaltaxcost.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotaltaxcost
        '
        Me.TxtTotaltaxcost.Location = New System.Drawing.Point(524, 754)
        Me.TxtTotaltaxcost.Name = "TxtTotaltaxcost"
        Me.TxtTotaltaxcost.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaltaxcost.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtTotaltaxcost.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaltaxcost.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltaxcost.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaltaxcost.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltaxcost.Properties.Mask.EditMask = "n2"
        Me.TxtTotaltaxcost.Size = New System.Drawing.Size(98, 20)
        Me.TxtTotaltaxcost.TabIndex = 19
        '
        'LbTotalplusmoney
        '
        Me.LbTotalplusmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalplusmoney.Location = New System.Drawing.Point(640, 757)
        Me.LbTotalplusmoney.Name = "LbTotalplusmoney"
        Me.LbTotalplusmoney.Size = New System.Drawing.Size(64, 13)
        Me.LbTotalplusmoney.TabIndex = 85
        Me.LbTotalplusmoney.Text = "รวมเงินเพิ่ม"
        Me.LbTotalplusmoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotalplusmoney
        '
        Me.TxtTotalplusmoney.Location = New System.Drawing.Point(710, 754)
        Me.TxtTotalplusmoney.Name = "TxtTotalplusmoney"
        Me.TxtTotalplusmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalplusmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtTotalplusmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalplusmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalplusmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalplusmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalplusmoney.Properties.Mask.EditMask = "n2"
        Me.TxtTotalplusmoney.Size = New System.Drawing.Size(96, 20)
        Me.TxtTotalplusmoney.TabIndex = 20
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 754)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 88
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(10, 754)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 87
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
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
        Me.TabPage1.Controls.Add(Me.TxtRefarinvoice)
        Me.TabPage1.Controls.Add(Me.LbRefarinvoice)
        Me.TabPage1.Controls.Add(Me.BtnRefarinvoice)
        Me.TabPage1.Controls.Add(Me.LbBranchcode)
        Me.TabPage1.Controls.Add(Me.TxtBranchcode)
        Me.TabPage1.Controls.Add(Me.LbTaxid)
        Me.TabPage1.Controls.Add(Me.TxtTaxid)
        Me.TabPage1.Controls.Add(Me.LbAremail)
        Me.TabPage1.Controls.Add(Me.TxtAremail)
        Me.TabPage1.Controls.Add(Me.TxtPaymoney)
        Me.TabPage1.Controls.Add(Me.BtnCalcPay)
        Me.TabPage1.Controls.Add(Me.BtnAddMoney)
        Me.TabPage1.Controls.Add(Me.TxtTotalreceivemoney)
        Me.TabPage1.Controls.Add(Me.LbTotalreceivemoney)
        Me.TabPage1.Controls.Add(Me.TxtTotalreduceitem)
        Me.TabPage1.Controls.Add(Me.LbTotalreduceitem)
        Me.TabPage1.Controls.Add(Me.LbArfax)
        Me.TabPage1.Controls.Add(Me.TxtArfax)
        Me.TabPage1.Controls.Add(Me.TxtTimes)
        Me.TabPage1.Controls.Add(Me.LbTimes)
        Me.TabPage1.Controls.Add(Me.LbArtitle)
        Me.TabPage1.Controls.Add(Me.TxtArtitle)
        Me.TabPage1.Controls.Add(Me.TxtArcode)
        Me.TabPage1.Controls.Add(Me.LbArcode)
        Me.TabPage1.Controls.Add(Me.BtnSeekArcode)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtTotalplusmoney)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.LbTotalplusmoney)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtTotaltaxcost)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.LbTotaltaxcost)
        Me.TabPage1.Controls.Add(Me.LbArname)
        Me.TabPage1.Controls.Add(Me.LbTotalpaymoney)
        Me.TabPage1.Controls.Add(Me.TxtArname)
        Me.TabPage1.Controls.Add(Me.TxtTotalpaymoney)
        Me.TabPage1.Controls.Add(Me.LbAraddr)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtAraddr1)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.TxtAraddr2)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.TxtArtel)
        Me.TabPage1.Controls.Add(Me.LbArtel)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลการรับชำระเงินจากลูกหนี้"
        '
        'TxtRefarinvoice
        '
        Me.TxtRefarinvoice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRefarinvoice.Location = New System.Drawing.Point(95, 38)
        Me.TxtRefarinvoice.MaxLength = 30
        Me.TxtRefarinvoice.Name = "TxtRefarinvoice"
        Me.TxtRefarinvoice.Size = New System.Drawing.Size(146, 20)
        Me.TxtRefarinvoice.TabIndex = 3
        '
        'LbRefarinvoice
        '
        Me.LbRefarinvoice.AutoSize = True
        Me.LbRefarinvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefarinvoice.Location = New System.Drawing.Point(7, 41)
        Me.LbRefarinvoice.Name = "LbRefarinvoice"
        Me.LbRefarinvoice.Size = New System.Drawing.Size(82, 13)
        Me.LbRefarinvoice.TabIndex = 169
        Me.LbRefarinvoice.Text = "อ้างถึงใบแจ้งหนี้"
        '
        'BtnRefarinvoice
        '
        Me.BtnRefarinvoice.Image = CType(resources.GetObject("BtnRefarinvoice.Image"), System.Drawing.Image)
        Me.BtnRefarinvoice.Location = New System.Drawing.Point(247, 36)
        Me.BtnRefarinvoice.Name = "BtnRefarinvoice"
        Me.BtnRefarinvoice.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefarinvoice.TabIndex = 168
        Me.BtnRefarinvoice.TabStop = False
        Me.BtnRefarinvoice.UseVisualStyleBackColor = True
        '
        'LbBranchcode
        '
        Me.LbBranchcode.AutoSize = True
        Me.LbBranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBranchcode.Location = New System.Drawing.Point(319, 145)
        Me.LbBranchcode.Name = "LbBranchcode"
        Me.LbBranchcode.Size = New System.Drawing.Size(29, 13)
        Me.LbBranchcode.TabIndex = 166
        Me.LbBranchcode.Text = "สาขา"
        Me.LbBranchcode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtBranchcode
        '
        Me.TxtBranchcode.Location = New System.Drawing.Point(384, 142)
        Me.TxtBranchcode.MaxLength = 30
        Me.TxtBranchcode.Name = "TxtBranchcode"
        Me.TxtBranchcode.Size = New System.Drawing.Size(248, 20)
        Me.TxtBranchcode.TabIndex = 11
        '
        'LbTaxid
        '
        Me.LbTaxid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxid.Location = New System.Drawing.Point(7, 145)
        Me.LbTaxid.Name = "LbTaxid"
        Me.LbTaxid.Size = New System.Drawing.Size(71, 13)
        Me.LbTaxid.TabIndex = 165
        Me.LbTaxid.Text = "เลขประจำตัว"
        '
        'TxtTaxid
        '
        Me.TxtTaxid.Location = New System.Drawing.Point(95, 142)
        Me.TxtTaxid.MaxLength = 30
        Me.TxtTaxid.Name = "TxtTaxid"
        Me.TxtTaxid.Size = New System.Drawing.Size(212, 20)
        Me.TxtTaxid.TabIndex = 10
        '
        'LbAremail
        '
        Me.LbAremail.AutoSize = True
        Me.LbAremail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAremail.Location = New System.Drawing.Point(319, 171)
        Me.LbAremail.Name = "LbAremail"
        Me.LbAremail.Size = New System.Drawing.Size(35, 13)
        Me.LbAremail.TabIndex = 150
        Me.LbAremail.Text = "E-mail"
        Me.LbAremail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtAremail
        '
        Me.TxtAremail.Location = New System.Drawing.Point(384, 168)
        Me.TxtAremail.MaxLength = 150
        Me.TxtAremail.Name = "TxtAremail"
        Me.TxtAremail.Size = New System.Drawing.Size(248, 20)
        Me.TxtAremail.TabIndex = 14
        '
        'TxtPaymoney
        '
        Me.TxtPaymoney.Location = New System.Drawing.Point(627, 21)
        Me.TxtPaymoney.Name = "TxtPaymoney"
        Me.TxtPaymoney.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPaymoney.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.TxtPaymoney.Properties.Appearance.Options.UseFont = True
        Me.TxtPaymoney.Properties.Appearance.Options.UseForeColor = True
        Me.TxtPaymoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPaymoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtPaymoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPaymoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPaymoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtPaymoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPaymoney.Properties.Mask.EditMask = "n2"
        Me.TxtPaymoney.Size = New System.Drawing.Size(194, 36)
        Me.TxtPaymoney.TabIndex = 2
        '
        'BtnCalcPay
        '
        Me.BtnCalcPay.Image = CType(resources.GetObject("BtnCalcPay.Image"), System.Drawing.Image)
        Me.BtnCalcPay.Location = New System.Drawing.Point(827, 19)
        Me.BtnCalcPay.Name = "BtnCalcPay"
        Me.BtnCalcPay.Size = New System.Drawing.Size(44, 38)
        Me.BtnCalcPay.TabIndex = 19
        Me.BtnCalcPay.UseVisualStyleBackColor = True
        '
        'BtnAddMoney
        '
        Me.BtnAddMoney.Image = CType(resources.GetObject("BtnAddMoney.Image"), System.Drawing.Image)
        Me.BtnAddMoney.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAddMoney.Location = New System.Drawing.Point(877, 12)
        Me.BtnAddMoney.Name = "BtnAddMoney"
        Me.BtnAddMoney.Size = New System.Drawing.Size(111, 52)
        Me.BtnAddMoney.TabIndex = 162
        Me.BtnAddMoney.TabStop = False
        Me.BtnAddMoney.Text = "การชำระเงิน"
        Me.BtnAddMoney.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAddMoney.UseVisualStyleBackColor = True
        '
        'TxtTotalreceivemoney
        '
        Me.TxtTotalreceivemoney.Location = New System.Drawing.Point(885, 754)
        Me.TxtTotalreceivemoney.Name = "TxtTotalreceivemoney"
        Me.TxtTotalreceivemoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalreceivemoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtTotalreceivemoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalreceivemoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreceivemoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalreceivemoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreceivemoney.Properties.Mask.EditMask = "n2"
        Me.TxtTotalreceivemoney.Size = New System.Drawing.Size(103, 20)
        Me.TxtTotalreceivemoney.TabIndex = 21
        '
        'LbTotalreceivemoney
        '
        Me.LbTotalreceivemoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalreceivemoney.Location = New System.Drawing.Point(829, 757)
        Me.LbTotalreceivemoney.Name = "LbTotalreceivemoney"
        Me.LbTotalreceivemoney.Size = New System.Drawing.Size(50, 13)
        Me.LbTotalreceivemoney.TabIndex = 161
        Me.LbTotalreceivemoney.Text = "รับสุทธิ"
        Me.LbTotalreceivemoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotalreduceitem
        '
        Me.TxtTotalreduceitem.Location = New System.Drawing.Point(330, 754)
        Me.TxtTotalreduceitem.Name = "TxtTotalreduceitem"
        Me.TxtTotalreduceitem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalreduceitem.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtTotalreduceitem.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalreduceitem.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreduceitem.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalreduceitem.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreduceitem.Properties.Mask.EditMask = "n2"
        Me.TxtTotalreduceitem.Size = New System.Drawing.Size(110, 20)
        Me.TxtTotalreduceitem.TabIndex = 18
        '
        'LbTotalreduceitem
        '
        Me.LbTotalreduceitem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalreduceitem.Location = New System.Drawing.Point(265, 757)
        Me.LbTotalreduceitem.Name = "LbTotalreduceitem"
        Me.LbTotalreduceitem.Size = New System.Drawing.Size(59, 13)
        Me.LbTotalreduceitem.TabIndex = 150
        Me.LbTotalreduceitem.Text = "รวมส่วนลด"
        Me.LbTotalreduceitem.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbArfax
        '
        Me.LbArfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArfax.Location = New System.Drawing.Point(7, 171)
        Me.LbArfax.Name = "LbArfax"
        Me.LbArfax.Size = New System.Drawing.Size(56, 13)
        Me.LbArfax.TabIndex = 146
        Me.LbArfax.Text = "แฟกซ์"
        '
        'TxtArfax
        '
        Me.TxtArfax.Location = New System.Drawing.Point(95, 168)
        Me.TxtArfax.MaxLength = 100
        Me.TxtArfax.Name = "TxtArfax"
        Me.TxtArfax.Size = New System.Drawing.Size(212, 20)
        Me.TxtArfax.TabIndex = 13
        '
        'TxtTimes
        '
        Me.TxtTimes.Location = New System.Drawing.Point(384, 39)
        Me.TxtTimes.Mask = "00:00:00"
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Size = New System.Drawing.Size(118, 20)
        Me.TxtTimes.TabIndex = 4
        Me.TxtTimes.ValidatingType = GetType(Date)
        '
        'LbTimes
        '
        Me.LbTimes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTimes.Location = New System.Drawing.Point(319, 41)
        Me.LbTimes.Name = "LbTimes"
        Me.LbTimes.Size = New System.Drawing.Size(62, 13)
        Me.LbTimes.TabIndex = 143
        Me.LbTimes.Text = "เวลา"
        '
        'LbArtitle
        '
        Me.LbArtitle.AutoSize = True
        Me.LbArtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtitle.Location = New System.Drawing.Point(7, 93)
        Me.LbArtitle.Name = "LbArtitle"
        Me.LbArtitle.Size = New System.Drawing.Size(65, 13)
        Me.LbArtitle.TabIndex = 98
        Me.LbArtitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtArtitle
        '
        Me.TxtArtitle.Location = New System.Drawing.Point(95, 90)
        Me.TxtArtitle.MaxLength = 50
        Me.TxtArtitle.Name = "TxtArtitle"
        Me.TxtArtitle.Size = New System.Drawing.Size(212, 20)
        Me.TxtArtitle.TabIndex = 6
        '
        'TxtArcode
        '
        Me.TxtArcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcode.Location = New System.Drawing.Point(95, 64)
        Me.TxtArcode.MaxLength = 30
        Me.TxtArcode.Name = "TxtArcode"
        Me.TxtArcode.Size = New System.Drawing.Size(146, 20)
        Me.TxtArcode.TabIndex = 5
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.Location = New System.Drawing.Point(7, 67)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(54, 13)
        Me.LbArcode.TabIndex = 91
        Me.LbArcode.Text = "รหัสลูกหนี้"
        '
        'BtnSeekArcode
        '
        Me.BtnSeekArcode.Image = CType(resources.GetObject("BtnSeekArcode.Image"), System.Drawing.Image)
        Me.BtnSeekArcode.Location = New System.Drawing.Point(247, 62)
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
        Me.TabPage4.Controls.Add(Me.BtnSeekarpay)
        Me.TabPage4.Controls.Add(Me.TxtSeekarpay)
        Me.TabPage4.Controls.Add(Me.GridControlSeekarpay)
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
        Me.TxtEndday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        Me.TxtBeginday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        'BtnSeekarpay
        '
        Me.BtnSeekarpay.Image = CType(resources.GetObject("BtnSeekarpay.Image"), System.Drawing.Image)
        Me.BtnSeekarpay.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekarpay.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekarpay.Name = "BtnSeekarpay"
        Me.BtnSeekarpay.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekarpay.TabIndex = 116
        Me.BtnSeekarpay.Text = "ค้น (F7)"
        Me.BtnSeekarpay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekarpay.UseVisualStyleBackColor = True
        '
        'TxtSeekarpay
        '
        Me.TxtSeekarpay.Location = New System.Drawing.Point(370, 13)
        Me.TxtSeekarpay.MaxLength = 200
        Me.TxtSeekarpay.Name = "TxtSeekarpay"
        Me.TxtSeekarpay.Size = New System.Drawing.Size(237, 20)
        Me.TxtSeekarpay.TabIndex = 115
        '
        'GridControlSeekarpay
        '
        Me.GridControlSeekarpay.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekarpay.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekarpay.MainView = Me.GridViewSeekarpay
        Me.GridControlSeekarpay.Name = "GridControlSeekarpay"
        Me.GridControlSeekarpay.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpSeekAmount})
        Me.GridControlSeekarpay.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekarpay.TabIndex = 114
        Me.GridControlSeekarpay.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekarpay})
        '
        'GridViewSeekarpay
        '
        Me.GridViewSeekarpay.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarpay.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekarpay.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarpay.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekarpay.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekarpay.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarpay.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekarpay.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarpay.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarpay.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarpay.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarpay.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekarpay.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekarpay.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekarpay.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekarpay.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekarpay.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekarpay.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarpay.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekarpay.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarpay.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarpay.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarpay.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarpay.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarpay.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarpay.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekarpay.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekarpay.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekarpay.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekarpay.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Days, Me.Docno, Me.Arname, Me.Totalreceivemoney})
        Me.GridViewSeekarpay.GridControl = Me.GridControlSeekarpay
        Me.GridViewSeekarpay.Name = "GridViewSeekarpay"
        Me.GridViewSeekarpay.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekarpay.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekarpay.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekarpay.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekarpay.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekarpay.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekarpay.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekarpay.OptionsView.ShowIndicator = False
        Me.GridViewSeekarpay.PaintStyleName = "Office2003"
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
        Me.Days.VisibleIndex = 0
        Me.Days.Width = 135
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
        Me.Docno.Width = 148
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
        Me.Arname.Width = 346
        '
        'Totalreceivemoney
        '
        Me.Totalreceivemoney.Caption = "รับสุทธิ"
        Me.Totalreceivemoney.ColumnEdit = Me.RpSeekAmount
        Me.Totalreceivemoney.DisplayFormat.FormatString = "n2"
        Me.Totalreceivemoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalreceivemoney.FieldName = "Totalreceivemoney"
        Me.Totalreceivemoney.Name = "Totalreceivemoney"
        Me.Totalreceivemoney.OptionsColumn.AllowEdit = False
        Me.Totalreceivemoney.OptionsColumn.AllowFocus = False
        Me.Totalreceivemoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalreceivemoney.OptionsFilter.AllowAutoFilter = False
        Me.Totalreceivemoney.OptionsFilter.AllowFilter = False
        Me.Totalreceivemoney.Visible = True
        Me.Totalreceivemoney.VisibleIndex = 3
        Me.Totalreceivemoney.Width = 84
        '
        'RpSeekAmount
        '
        Me.RpSeekAmount.AutoHeight = False
        Me.RpSeekAmount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpSeekAmount.Name = "RpSeekAmount"
        '
        'Frm_arpay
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
        Me.Name = "Frm_arpay"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการรับชำระเงินจากลูกหนี้"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpRefdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTaxdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDateline.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDateline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalpayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalcredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPaymoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTaxcostmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPlusmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpReceivemoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpRemainmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpChkpay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalpaymoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotaltaxcost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalplusmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtPaymoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalreceivemoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalreduceitem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlSeekarpay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekarpay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSeekAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
