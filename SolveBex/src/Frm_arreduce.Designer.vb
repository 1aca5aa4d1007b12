Partial Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_arreduce))
        Me.RpStcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpUscount = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpLocationcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpSN = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpQuan = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpPrice = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpCost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpReduceitemmoney = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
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
        Me.LbAptel = New System.Windows.Forms.Label()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stgroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Usecount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcut = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locationcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cuttype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Costtype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stminus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SNtype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SNshow = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Oldquan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stquan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Price = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Oldsumprice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Sumprice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Sumcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Reduceitempercent = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Reduceitemmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Amount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Freestatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Freelink = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Vatcalc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TxtTotalamount = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtTotalall = New DevExpress.XtraEditors.CalcEdit()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtTotalnovat = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtTotalreduce = New DevExpress.XtraEditors.CalcEdit()
        Me.LbArbranchcode = New System.Windows.Forms.Label()
        Me.LbArtaxid = New System.Windows.Forms.Label()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.BtnAddMoney = New System.Windows.Forms.Button()
        Me.LbSaleday = New System.Windows.Forms.Label()
        Me.TxtSaleday = New DevExpress.XtraEditors.DateEdit()
        Me.LbTaxdoc = New System.Windows.Forms.Label()
        Me.TxtTaxdoc = New System.Windows.Forms.TextBox()
        Me.LbOldmoney = New System.Windows.Forms.Label()
        Me.TxtOldmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtNewtax = New DevExpress.XtraEditors.CalcEdit()
        Me.LbNewtax = New System.Windows.Forms.Label()
        Me.TxtNewdiff = New DevExpress.XtraEditors.CalcEdit()
        Me.LbNewdiff = New System.Windows.Forms.Label()
        Me.TxtNewall = New DevExpress.XtraEditors.CalcEdit()
        Me.LbNewall = New System.Windows.Forms.Label()
        Me.LbNewmoney = New System.Windows.Forms.Label()
        Me.TxtNewmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbReason = New System.Windows.Forms.Label()
        Me.TxtReason = New System.Windows.Forms.TextBox()
        Me.LbArpricetype = New System.Windows.Forms.Label()
        Me.ComboArpricetype = New System.Windows.Forms.ComboBox()
        Me.TxtTotaltax = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtTotaltrade = New DevExpress.XtraEditors.CalcEdit()
        Me.Lbemail = New System.Windows.Forms.Label()
        Me.TxtAremail = New System.Windows.Forms.TextBox()
        Me.LbApfax = New System.Windows.Forms.Label()
        Me.TxtArfax = New System.Windows.Forms.TextBox()
        Me.TxtTimes = New System.Windows.Forms.MaskedTextBox()
        Me.LbTimes = New System.Windows.Forms.Label()
        Me.ComboTaxtype = New System.Windows.Forms.ComboBox()
        Me.LbSaletype = New System.Windows.Forms.Label()
        Me.LbTaxtype = New System.Windows.Forms.Label()
        Me.ComboSaletype = New System.Windows.Forms.ComboBox()
        Me.LbTaxrate = New System.Windows.Forms.Label()
        Me.TxtTaxrate = New DevExpress.XtraEditors.CalcEdit()
        Me.LbArtitle = New System.Windows.Forms.Label()
        Me.TxtArtitle = New System.Windows.Forms.TextBox()
        Me.BtnSeekSaledoc = New System.Windows.Forms.Button()
        Me.TxtSaledoc = New System.Windows.Forms.TextBox()
        Me.LbSaledoc = New System.Windows.Forms.Label()
        Me.TxtArcode = New System.Windows.Forms.TextBox()
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekarreduce = New System.Windows.Forms.Button()
        Me.TxtSeekarreduce = New System.Windows.Forms.TextBox()
        Me.GridControlSeekarreduce = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekarreduce = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Days = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Docno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Newall = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpSeekAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        CType(Me.RpStcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpUscount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpLocationcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalamount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtTotalnovat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalreduce.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSaleday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSaleday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtOldmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNewtax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNewdiff.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNewall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNewmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotaltax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotaltrade.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlSeekarreduce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekarreduce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSeekAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RpStcode
        '
        Me.RpStcode.AutoHeight = False
        Me.RpStcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpStcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpStcode.Name = "RpStcode"
        '
        'RpUscount
        '
        Me.RpUscount.AutoHeight = False
        Me.RpUscount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpUscount.Name = "RpUscount"
        Me.RpUscount.ReadOnly = True
        '
        'RpLocationcode
        '
        Me.RpLocationcode.AutoHeight = False
        Me.RpLocationcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpLocationcode.Name = "RpLocationcode"
        Me.RpLocationcode.ReadOnly = True
        '
        'RpSN
        '
        Me.RpSN.AutoHeight = False
        Me.RpSN.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpSN.Name = "RpSN"
        Me.RpSN.ReadOnly = True
        '
        'RpQuan
        '
        Me.RpQuan.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpQuan.AutoHeight = False
        Me.RpQuan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpQuan.DisplayFormat.FormatString = "n2"
        Me.RpQuan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.EditFormat.FormatString = "n2"
        Me.RpQuan.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.Name = "RpQuan"
        '
        'RpPrice
        '
        Me.RpPrice.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpPrice.AutoHeight = False
        Me.RpPrice.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpPrice.DisplayFormat.FormatString = "n2"
        Me.RpPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.EditFormat.FormatString = "n2"
        Me.RpPrice.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.Mask.EditMask = "n2"
        Me.RpPrice.Name = "RpPrice"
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
        'RpAmount
        '
        Me.RpAmount.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpAmount.AutoHeight = False
        Me.RpAmount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpAmount.DisplayFormat.FormatString = "n2"
        Me.RpAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpAmount.EditFormat.FormatString = "n2"
        Me.RpAmount.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpAmount.Mask.EditMask = "n2"
        Me.RpAmount.Name = "RpAmount"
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
        Me.TxtDocno.Location = New System.Drawing.Point(98, 12)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(143, 20)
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
        Me.LbDays.Location = New System.Drawing.Point(313, 15)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(46, 13)
        Me.LbDays.TabIndex = 71
        Me.LbDays.Text = "วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(362, 12)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(133, 20)
        Me.TxtDays.TabIndex = 1
        '
        'LbArname
        '
        Me.LbArname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArname.Location = New System.Drawing.Point(515, 67)
        Me.LbArname.Name = "LbArname"
        Me.LbArname.Size = New System.Drawing.Size(61, 13)
        Me.LbArname.TabIndex = 73
        Me.LbArname.Text = "ชื่อ"
        Me.LbArname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtArname
        '
        Me.TxtArname.Location = New System.Drawing.Point(582, 64)
        Me.TxtArname.MaxLength = 150
        Me.TxtArname.Name = "TxtArname"
        Me.TxtArname.ReadOnly = True
        Me.TxtArname.Size = New System.Drawing.Size(406, 20)
        Me.TxtArname.TabIndex = 8
        Me.TxtArname.TabStop = False
        '
        'LbAraddr
        '
        Me.LbAraddr.AutoSize = True
        Me.LbAraddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAraddr.Location = New System.Drawing.Point(7, 93)
        Me.LbAraddr.Name = "LbAraddr"
        Me.LbAraddr.Size = New System.Drawing.Size(27, 13)
        Me.LbAraddr.TabIndex = 75
        Me.LbAraddr.Text = "ที่อยู่"
        '
        'TxtAraddr1
        '
        Me.TxtAraddr1.Location = New System.Drawing.Point(98, 90)
        Me.TxtAraddr1.MaxLength = 100
        Me.TxtAraddr1.Name = "TxtAraddr1"
        Me.TxtAraddr1.ReadOnly = True
        Me.TxtAraddr1.Size = New System.Drawing.Size(478, 20)
        Me.TxtAraddr1.TabIndex = 9
        Me.TxtAraddr1.TabStop = False
        '
        'TxtAraddr2
        '
        Me.TxtAraddr2.Location = New System.Drawing.Point(582, 90)
        Me.TxtAraddr2.MaxLength = 100
        Me.TxtAraddr2.Name = "TxtAraddr2"
        Me.TxtAraddr2.ReadOnly = True
        Me.TxtAraddr2.Size = New System.Drawing.Size(406, 20)
        Me.TxtAraddr2.TabIndex = 10
        Me.TxtAraddr2.TabStop = False
        '
        'TxtArtel
        '
        Me.TxtArtel.Location = New System.Drawing.Point(98, 116)
        Me.TxtArtel.MaxLength = 100
        Me.TxtArtel.Name = "TxtArtel"
        Me.TxtArtel.ReadOnly = True
        Me.TxtArtel.Size = New System.Drawing.Size(176, 20)
        Me.TxtArtel.TabIndex = 11
        Me.TxtArtel.TabStop = False
        '
        'LbAptel
        '
        Me.LbAptel.AutoSize = True
        Me.LbAptel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAptel.Location = New System.Drawing.Point(7, 119)
        Me.LbAptel.Name = "LbAptel"
        Me.LbAptel.Size = New System.Drawing.Size(48, 13)
        Me.LbAptel.TabIndex = 79
        Me.LbAptel.Text = "โทรศัพท์"
        '
        'LbComments
        '
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(512, 172)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(64, 13)
        Me.LbComments.TabIndex = 80
        Me.LbComments.Text = "หมายเหตุ"
        Me.LbComments.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(582, 169)
        Me.TxtComments.MaxLength = 255
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(406, 20)
        Me.TxtComments.TabIndex = 5
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(10, 195)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.Size = New System.Drawing.Size(978, 523)
        Me.GridControl.TabIndex = 6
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Stcode, Me.Stdes, Me.Stgroupcode, Me.Stitem, Me.Usecount, Me.Stcut, Me.Locationcode, Me.Cuttype, Me.Costtype, Me.Stminus, Me.SNtype, Me.SNshow, Me.Oldquan, Me.Quan, Me.Stquan, Me.Price, Me.Oldsumprice, Me.Sumprice, Me.Cost, Me.Sumcost, Me.Reduceitempercent, Me.Reduceitemmoney, Me.Amount, Me.Freestatus, Me.Freelink, Me.Vatcalc})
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
        Me.Stcode.ColumnEdit = Me.RpStcode
        Me.Stcode.FieldName = "Stcode"
        Me.Stcode.Name = "Stcode"
        Me.Stcode.OptionsColumn.AllowEdit = False
        Me.Stcode.OptionsColumn.AllowFocus = False
        Me.Stcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stcode.OptionsFilter.AllowAutoFilter = False
        Me.Stcode.OptionsFilter.AllowFilter = False
        Me.Stcode.Visible = True
        Me.Stcode.VisibleIndex = 0
        Me.Stcode.Width = 99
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
        Me.Stdes.Width = 210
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
        Me.Usecount.OptionsColumn.AllowEdit = False
        Me.Usecount.OptionsColumn.AllowFocus = False
        Me.Usecount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Usecount.OptionsFilter.AllowAutoFilter = False
        Me.Usecount.OptionsFilter.AllowFilter = False
        Me.Usecount.Visible = True
        Me.Usecount.VisibleIndex = 2
        Me.Usecount.Width = 79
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
        Me.Locationcode.OptionsColumn.AllowEdit = False
        Me.Locationcode.OptionsColumn.AllowFocus = False
        Me.Locationcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Locationcode.OptionsFilter.AllowAutoFilter = False
        Me.Locationcode.OptionsFilter.AllowFilter = False
        Me.Locationcode.Visible = True
        Me.Locationcode.VisibleIndex = 3
        Me.Locationcode.Width = 69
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
        'Stminus
        '
        Me.Stminus.Caption = "สินค้าติดลบ"
        Me.Stminus.FieldName = "Stminus"
        Me.Stminus.Name = "Stminus"
        Me.Stminus.Width = 40
        '
        'SNtype
        '
        Me.SNtype.Caption = "S/N"
        Me.SNtype.FieldName = "SNtype"
        Me.SNtype.Name = "SNtype"
        Me.SNtype.Width = 40
        '
        'SNshow
        '
        Me.SNshow.Caption = "SN"
        Me.SNshow.ColumnEdit = Me.RpSN
        Me.SNshow.FieldName = "SNshow"
        Me.SNshow.Name = "SNshow"
        Me.SNshow.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.SNshow.OptionsFilter.AllowAutoFilter = False
        Me.SNshow.OptionsFilter.AllowFilter = False
        Me.SNshow.Visible = True
        Me.SNshow.VisibleIndex = 6
        Me.SNshow.Width = 30
        '
        'Oldquan
        '
        Me.Oldquan.Caption = "จน.เดิม"
        Me.Oldquan.DisplayFormat.FormatString = "n2"
        Me.Oldquan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Oldquan.FieldName = "Oldquan"
        Me.Oldquan.Name = "Oldquan"
        Me.Oldquan.OptionsColumn.AllowEdit = False
        Me.Oldquan.OptionsColumn.AllowFocus = False
        Me.Oldquan.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Oldquan.OptionsFilter.AllowAutoFilter = False
        Me.Oldquan.OptionsFilter.AllowFilter = False
        Me.Oldquan.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Oldquan.Visible = True
        Me.Oldquan.VisibleIndex = 4
        Me.Oldquan.Width = 69
        '
        'Quan
        '
        Me.Quan.Caption = "จน.ที่คืน"
        Me.Quan.ColumnEdit = Me.RpQuan
        Me.Quan.DisplayFormat.FormatString = "n2"
        Me.Quan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Quan.FieldName = "Quan"
        Me.Quan.Name = "Quan"
        Me.Quan.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Quan.OptionsFilter.AllowAutoFilter = False
        Me.Quan.OptionsFilter.AllowFilter = False
        Me.Quan.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Quan.Visible = True
        Me.Quan.VisibleIndex = 7
        Me.Quan.Width = 76
        '
        'Stquan
        '
        Me.Stquan.Caption = "นำเข้าสต๊อก"
        Me.Stquan.FieldName = "Stquan"
        Me.Stquan.Name = "Stquan"
        '
        'Price
        '
        Me.Price.Caption = "ลด/@"
        Me.Price.ColumnEdit = Me.RpPrice
        Me.Price.DisplayFormat.FormatString = "n2"
        Me.Price.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Price.FieldName = "Price"
        Me.Price.Name = "Price"
        Me.Price.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Price.OptionsFilter.AllowAutoFilter = False
        Me.Price.OptionsFilter.AllowFilter = False
        Me.Price.Visible = True
        Me.Price.VisibleIndex = 8
        '
        'Oldsumprice
        '
        Me.Oldsumprice.Caption = "รวมขายเดิม"
        Me.Oldsumprice.DisplayFormat.FormatString = "n2"
        Me.Oldsumprice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Oldsumprice.FieldName = "Oldsumprice"
        Me.Oldsumprice.Name = "Oldsumprice"
        Me.Oldsumprice.OptionsColumn.AllowEdit = False
        Me.Oldsumprice.OptionsColumn.AllowFocus = False
        Me.Oldsumprice.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Oldsumprice.OptionsFilter.AllowAutoFilter = False
        Me.Oldsumprice.OptionsFilter.AllowFilter = False
        Me.Oldsumprice.Visible = True
        Me.Oldsumprice.VisibleIndex = 5
        Me.Oldsumprice.Width = 92
        '
        'Sumprice
        '
        Me.Sumprice.Caption = "รวม"
        Me.Sumprice.FieldName = "Sumprice"
        Me.Sumprice.Name = "Sumprice"
        '
        'Cost
        '
        Me.Cost.Caption = "ราคา/@"
        Me.Cost.ColumnEdit = Me.RpCost
        Me.Cost.DisplayFormat.FormatString = "n2"
        Me.Cost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Cost.FieldName = "Cost"
        Me.Cost.Name = "Cost"
        Me.Cost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Cost.OptionsFilter.AllowAutoFilter = False
        Me.Cost.OptionsFilter.AllowFilter = False
        Me.Cost.Width = 54
        '
        'Sumcost
        '
        Me.Sumcost.Caption = "รวมทุน"
        Me.Sumcost.FieldName = "Sumcost"
        Me.Sumcost.Name = "Sumcost"
        Me.Sumcost.Width = 51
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
        Me.Reduceitemmoney.Caption = "ลดรวม"
        Me.Reduceitemmoney.ColumnEdit = Me.RpReduceitemmoney
        Me.Reduceitemmoney.DisplayFormat.FormatString = "n2"
        Me.Reduceitemmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Reduceitemmoney.FieldName = "Reduceitemmoney"
        Me.Reduceitemmoney.Name = "Reduceitemmoney"
        Me.Reduceitemmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Reduceitemmoney.OptionsFilter.AllowAutoFilter = False
        Me.Reduceitemmoney.OptionsFilter.AllowFilter = False
        Me.Reduceitemmoney.Visible = True
        Me.Reduceitemmoney.VisibleIndex = 9
        Me.Reduceitemmoney.Width = 62
        '
        'Amount
        '
        Me.Amount.Caption = "รวมเงิน"
        Me.Amount.ColumnEdit = Me.RpAmount
        Me.Amount.DisplayFormat.FormatString = "n2"
        Me.Amount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Amount.FieldName = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Amount.OptionsFilter.AllowAutoFilter = False
        Me.Amount.OptionsFilter.AllowFilter = False
        Me.Amount.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Amount.Visible = True
        Me.Amount.VisibleIndex = 10
        Me.Amount.Width = 88
        '
        'Freestatus
        '
        Me.Freestatus.Caption = "สถานะ"
        Me.Freestatus.FieldName = "Freestatus"
        Me.Freestatus.Name = "Freestatus"
        '
        'Freelink
        '
        Me.Freelink.Caption = "No."
        Me.Freelink.FieldName = "Freelink"
        Me.Freelink.Name = "Freelink"
        '
        'Vatcalc
        '
        Me.Vatcalc.Caption = "*"
        Me.Vatcalc.FieldName = "Vatcalc"
        Me.Vatcalc.Name = "Vatcalc"
        Me.Vatcalc.OptionsColumn.AllowEdit = False
        Me.Vatcalc.OptionsColumn.AllowFocus = False
        Me.Vatcalc.OptionsFilter.AllowAutoFilter = False
        Me.Vatcalc.OptionsFilter.AllowFilter = False
        Me.Vatcalc.Visible = True
        Me.Vatcalc.VisibleIndex = 11
        Me.Vatcalc.Width = 27
        '
        'TxtTotalamount
        '
        Me.TxtTotalamount.Location = New System.Drawing.Point(298, 755)
        Me.TxtTotalamount.Name = "TxtTotalamount"
        Me.TxtTotalamount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalamount.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotalamount.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalamount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalamount.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalamount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalamount.Properties.Mask.EditMask = "n2"
        Me.TxtTotalamount.Size = New System.Drawing.Size(95, 20)
        Me.TxtTotalamount.TabIndex = 21
        Me.TxtTotalamount.Visible = False
        '
        'TxtTotalall
        '
        Me.TxtTotalall.Location = New System.Drawing.Point(582, 755)
        Me.TxtTotalall.Name = "TxtTotalall"
        Me.TxtTotalall.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalall.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotalall.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalall.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalall.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalall.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalall.Properties.Mask.EditMask = "n2"
        Me.TxtTotalall.Size = New System.Drawing.Size(97, 20)
        Me.TxtTotalall.TabIndex = 24
        Me.TxtTotalall.Visible = False
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 724)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 88
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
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
        Me.TabPage1.Controls.Add(Me.TxtTotalnovat)
        Me.TabPage1.Controls.Add(Me.TxtTotalreduce)
        Me.TabPage1.Controls.Add(Me.LbArbranchcode)
        Me.TabPage1.Controls.Add(Me.LbArtaxid)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.BtnAddMoney)
        Me.TabPage1.Controls.Add(Me.LbSaleday)
        Me.TabPage1.Controls.Add(Me.TxtSaleday)
        Me.TabPage1.Controls.Add(Me.LbTaxdoc)
        Me.TabPage1.Controls.Add(Me.TxtTaxdoc)
        Me.TabPage1.Controls.Add(Me.LbOldmoney)
        Me.TabPage1.Controls.Add(Me.TxtOldmoney)
        Me.TabPage1.Controls.Add(Me.TxtNewtax)
        Me.TabPage1.Controls.Add(Me.LbNewtax)
        Me.TabPage1.Controls.Add(Me.TxtNewdiff)
        Me.TabPage1.Controls.Add(Me.LbNewdiff)
        Me.TabPage1.Controls.Add(Me.TxtNewall)
        Me.TabPage1.Controls.Add(Me.LbNewall)
        Me.TabPage1.Controls.Add(Me.LbNewmoney)
        Me.TabPage1.Controls.Add(Me.TxtNewmoney)
        Me.TabPage1.Controls.Add(Me.LbReason)
        Me.TabPage1.Controls.Add(Me.TxtReason)
        Me.TabPage1.Controls.Add(Me.LbArpricetype)
        Me.TabPage1.Controls.Add(Me.ComboArpricetype)
        Me.TabPage1.Controls.Add(Me.TxtTotaltax)
        Me.TabPage1.Controls.Add(Me.TxtTotaltrade)
        Me.TabPage1.Controls.Add(Me.Lbemail)
        Me.TabPage1.Controls.Add(Me.TxtAremail)
        Me.TabPage1.Controls.Add(Me.LbApfax)
        Me.TabPage1.Controls.Add(Me.TxtArfax)
        Me.TabPage1.Controls.Add(Me.TxtTimes)
        Me.TabPage1.Controls.Add(Me.LbTimes)
        Me.TabPage1.Controls.Add(Me.ComboTaxtype)
        Me.TabPage1.Controls.Add(Me.LbSaletype)
        Me.TabPage1.Controls.Add(Me.LbTaxtype)
        Me.TabPage1.Controls.Add(Me.ComboSaletype)
        Me.TabPage1.Controls.Add(Me.LbTaxrate)
        Me.TabPage1.Controls.Add(Me.TxtTaxrate)
        Me.TabPage1.Controls.Add(Me.LbArtitle)
        Me.TabPage1.Controls.Add(Me.TxtArtitle)
        Me.TabPage1.Controls.Add(Me.BtnSeekSaledoc)
        Me.TabPage1.Controls.Add(Me.TxtSaledoc)
        Me.TabPage1.Controls.Add(Me.LbSaledoc)
        Me.TabPage1.Controls.Add(Me.TxtArcode)
        Me.TabPage1.Controls.Add(Me.LbArcode)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtTotalall)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.LbArname)
        Me.TabPage1.Controls.Add(Me.TxtArname)
        Me.TabPage1.Controls.Add(Me.TxtTotalamount)
        Me.TabPage1.Controls.Add(Me.LbAraddr)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtAraddr1)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.TxtAraddr2)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.TxtArtel)
        Me.TabPage1.Controls.Add(Me.LbAptel)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลการลดหนี้ให้ลูกหนี้"
        '
        'TxtTotalnovat
        '
        Me.TxtTotalnovat.Location = New System.Drawing.Point(788, 755)
        Me.TxtTotalnovat.Name = "TxtTotalnovat"
        Me.TxtTotalnovat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalnovat.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotalnovat.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalnovat.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalnovat.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalnovat.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalnovat.Properties.Mask.EditMask = "n2"
        Me.TxtTotalnovat.Size = New System.Drawing.Size(98, 20)
        Me.TxtTotalnovat.TabIndex = 201
        Me.TxtTotalnovat.Visible = False
        '
        'TxtTotalreduce
        '
        Me.TxtTotalreduce.Location = New System.Drawing.Point(685, 755)
        Me.TxtTotalreduce.Name = "TxtTotalreduce"
        Me.TxtTotalreduce.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalreduce.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotalreduce.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalreduce.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreduce.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalreduce.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreduce.Properties.Mask.EditMask = "n2"
        Me.TxtTotalreduce.Size = New System.Drawing.Size(97, 20)
        Me.TxtTotalreduce.TabIndex = 197
        Me.TxtTotalreduce.Visible = False
        '
        'LbArbranchcode
        '
        Me.LbArbranchcode.AutoSize = True
        Me.LbArbranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArbranchcode.Location = New System.Drawing.Point(740, 15)
        Me.LbArbranchcode.Name = "LbArbranchcode"
        Me.LbArbranchcode.Size = New System.Drawing.Size(86, 13)
        Me.LbArbranchcode.TabIndex = 196
        Me.LbArbranchcode.Text = "LbArbranchcode"
        Me.LbArbranchcode.Visible = False
        '
        'LbArtaxid
        '
        Me.LbArtaxid.AutoSize = True
        Me.LbArtaxid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtaxid.Location = New System.Drawing.Point(681, 15)
        Me.LbArtaxid.Name = "LbArtaxid"
        Me.LbArtaxid.Size = New System.Drawing.Size(51, 13)
        Me.LbArtaxid.TabIndex = 195
        Me.LbArtaxid.Text = "LbArtaxid"
        Me.LbArtaxid.Visible = False
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(10, 724)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 194
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'BtnAddMoney
        '
        Me.BtnAddMoney.Image = CType(resources.GetObject("BtnAddMoney.Image"), System.Drawing.Image)
        Me.BtnAddMoney.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAddMoney.Location = New System.Drawing.Point(879, 7)
        Me.BtnAddMoney.Name = "BtnAddMoney"
        Me.BtnAddMoney.Size = New System.Drawing.Size(111, 52)
        Me.BtnAddMoney.TabIndex = 193
        Me.BtnAddMoney.TabStop = False
        Me.BtnAddMoney.Text = "การชำระเงิน"
        Me.BtnAddMoney.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAddMoney.UseVisualStyleBackColor = True
        '
        'LbSaleday
        '
        Me.LbSaleday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaleday.Location = New System.Drawing.Point(298, 41)
        Me.LbSaleday.Name = "LbSaleday"
        Me.LbSaleday.Size = New System.Drawing.Size(60, 13)
        Me.LbSaleday.TabIndex = 192
        Me.LbSaleday.Text = "ลงวันที่"
        Me.LbSaleday.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtSaleday
        '
        Me.TxtSaleday.EditValue = Nothing
        Me.TxtSaleday.Location = New System.Drawing.Point(362, 38)
        Me.TxtSaleday.Name = "TxtSaleday"
        Me.TxtSaleday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtSaleday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtSaleday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtSaleday.Properties.ReadOnly = True
        Me.TxtSaleday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtSaleday.Size = New System.Drawing.Size(133, 20)
        Me.TxtSaleday.TabIndex = 4
        Me.TxtSaleday.TabStop = False
        '
        'LbTaxdoc
        '
        Me.LbTaxdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxdoc.Location = New System.Drawing.Point(509, 41)
        Me.LbTaxdoc.Name = "LbTaxdoc"
        Me.LbTaxdoc.Size = New System.Drawing.Size(67, 13)
        Me.LbTaxdoc.TabIndex = 190
        Me.LbTaxdoc.Text = "เลขที่ใบเสร็จ"
        Me.LbTaxdoc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTaxdoc
        '
        Me.TxtTaxdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTaxdoc.Location = New System.Drawing.Point(582, 38)
        Me.TxtTaxdoc.MaxLength = 30
        Me.TxtTaxdoc.Name = "TxtTaxdoc"
        Me.TxtTaxdoc.ReadOnly = True
        Me.TxtTaxdoc.Size = New System.Drawing.Size(135, 20)
        Me.TxtTaxdoc.TabIndex = 5
        Me.TxtTaxdoc.TabStop = False
        '
        'LbOldmoney
        '
        Me.LbOldmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbOldmoney.Location = New System.Drawing.Point(83, 729)
        Me.LbOldmoney.Name = "LbOldmoney"
        Me.LbOldmoney.Size = New System.Drawing.Size(77, 13)
        Me.LbOldmoney.TabIndex = 188
        Me.LbOldmoney.Text = "มูลค่าสินค้าเดิม"
        Me.LbOldmoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtOldmoney
        '
        Me.TxtOldmoney.Location = New System.Drawing.Point(166, 726)
        Me.TxtOldmoney.Name = "TxtOldmoney"
        Me.TxtOldmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtOldmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtOldmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtOldmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtOldmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtOldmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtOldmoney.Properties.Mask.EditMask = "n2"
        Me.TxtOldmoney.Size = New System.Drawing.Size(123, 20)
        Me.TxtOldmoney.TabIndex = 7
        '
        'TxtNewtax
        '
        Me.TxtNewtax.Location = New System.Drawing.Point(865, 726)
        Me.TxtNewtax.Name = "TxtNewtax"
        Me.TxtNewtax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtNewtax.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtNewtax.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtNewtax.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNewtax.Properties.EditFormat.FormatString = "n2"
        Me.TxtNewtax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNewtax.Properties.Mask.EditMask = "n2"
        Me.TxtNewtax.Size = New System.Drawing.Size(123, 20)
        Me.TxtNewtax.TabIndex = 10
        '
        'LbNewtax
        '
        Me.LbNewtax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbNewtax.Location = New System.Drawing.Point(829, 729)
        Me.LbNewtax.Name = "LbNewtax"
        Me.LbNewtax.Size = New System.Drawing.Size(27, 13)
        Me.LbNewtax.TabIndex = 186
        Me.LbNewtax.Text = "ภาษี"
        Me.LbNewtax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNewdiff
        '
        Me.TxtNewdiff.Location = New System.Drawing.Point(651, 726)
        Me.TxtNewdiff.Name = "TxtNewdiff"
        Me.TxtNewdiff.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtNewdiff.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtNewdiff.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtNewdiff.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNewdiff.Properties.EditFormat.FormatString = "n2"
        Me.TxtNewdiff.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNewdiff.Properties.Mask.EditMask = "n2"
        Me.TxtNewdiff.Size = New System.Drawing.Size(123, 20)
        Me.TxtNewdiff.TabIndex = 9
        '
        'LbNewdiff
        '
        Me.LbNewdiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbNewdiff.Location = New System.Drawing.Point(608, 729)
        Me.LbNewdiff.Name = "LbNewdiff"
        Me.LbNewdiff.Size = New System.Drawing.Size(37, 13)
        Me.LbNewdiff.TabIndex = 185
        Me.LbNewdiff.Text = "ผลต่าง"
        Me.LbNewdiff.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNewall
        '
        Me.TxtNewall.Location = New System.Drawing.Point(166, 755)
        Me.TxtNewall.Name = "TxtNewall"
        Me.TxtNewall.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtNewall.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtNewall.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtNewall.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNewall.Properties.EditFormat.FormatString = "n2"
        Me.TxtNewall.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNewall.Properties.Mask.EditMask = "n2"
        Me.TxtNewall.Size = New System.Drawing.Size(123, 20)
        Me.TxtNewall.TabIndex = 11
        '
        'LbNewall
        '
        Me.LbNewall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbNewall.Location = New System.Drawing.Point(80, 758)
        Me.LbNewall.Name = "LbNewall"
        Me.LbNewall.Size = New System.Drawing.Size(80, 13)
        Me.LbNewall.TabIndex = 184
        Me.LbNewall.Text = "รวมลดหนี้ทั้งสิ้น"
        Me.LbNewall.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbNewmoney
        '
        Me.LbNewmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbNewmoney.Location = New System.Drawing.Point(345, 729)
        Me.LbNewmoney.Name = "LbNewmoney"
        Me.LbNewmoney.Size = New System.Drawing.Size(71, 13)
        Me.LbNewmoney.TabIndex = 183
        Me.LbNewmoney.Text = "มูลค่าที่ถูกต้อง"
        Me.LbNewmoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNewmoney
        '
        Me.TxtNewmoney.Location = New System.Drawing.Point(422, 726)
        Me.TxtNewmoney.Name = "TxtNewmoney"
        Me.TxtNewmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtNewmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtNewmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtNewmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNewmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtNewmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNewmoney.Properties.Mask.EditMask = "n2"
        Me.TxtNewmoney.Size = New System.Drawing.Size(123, 20)
        Me.TxtNewmoney.TabIndex = 8
        '
        'LbReason
        '
        Me.LbReason.AutoSize = True
        Me.LbReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbReason.Location = New System.Drawing.Point(7, 172)
        Me.LbReason.Name = "LbReason"
        Me.LbReason.Size = New System.Drawing.Size(85, 13)
        Me.LbReason.TabIndex = 178
        Me.LbReason.Text = "เหตุผลการลดหนี้"
        '
        'TxtReason
        '
        Me.TxtReason.Location = New System.Drawing.Point(98, 169)
        Me.TxtReason.MaxLength = 255
        Me.TxtReason.Name = "TxtReason"
        Me.TxtReason.Size = New System.Drawing.Size(397, 20)
        Me.TxtReason.TabIndex = 4
        '
        'LbArpricetype
        '
        Me.LbArpricetype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArpricetype.Location = New System.Drawing.Point(298, 145)
        Me.LbArpricetype.Name = "LbArpricetype"
        Me.LbArpricetype.Size = New System.Drawing.Size(60, 13)
        Me.LbArpricetype.TabIndex = 165
        Me.LbArpricetype.Text = "ราคาที่ใช้"
        Me.LbArpricetype.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboArpricetype
        '
        Me.ComboArpricetype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArpricetype.Enabled = False
        Me.ComboArpricetype.FormattingEnabled = True
        Me.ComboArpricetype.Items.AddRange(New Object() {"A", "B", "C", "D", "E"})
        Me.ComboArpricetype.Location = New System.Drawing.Point(362, 142)
        Me.ComboArpricetype.Name = "ComboArpricetype"
        Me.ComboArpricetype.Size = New System.Drawing.Size(133, 21)
        Me.ComboArpricetype.TabIndex = 15
        Me.ComboArpricetype.TabStop = False
        '
        'TxtTotaltax
        '
        Me.TxtTotaltax.Location = New System.Drawing.Point(494, 755)
        Me.TxtTotaltax.Name = "TxtTotaltax"
        Me.TxtTotaltax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaltax.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotaltax.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaltax.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltax.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaltax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltax.Properties.Mask.EditMask = "n2"
        Me.TxtTotaltax.Size = New System.Drawing.Size(82, 20)
        Me.TxtTotaltax.TabIndex = 23
        Me.TxtTotaltax.Visible = False
        '
        'TxtTotaltrade
        '
        Me.TxtTotaltrade.Location = New System.Drawing.Point(399, 755)
        Me.TxtTotaltrade.Name = "TxtTotaltrade"
        Me.TxtTotaltrade.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaltrade.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotaltrade.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaltrade.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltrade.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaltrade.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltrade.Properties.Mask.EditMask = "n2"
        Me.TxtTotaltrade.Size = New System.Drawing.Size(89, 20)
        Me.TxtTotaltrade.TabIndex = 22
        Me.TxtTotaltrade.Visible = False
        '
        'Lbemail
        '
        Me.Lbemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Lbemail.Location = New System.Drawing.Point(726, 119)
        Me.Lbemail.Name = "Lbemail"
        Me.Lbemail.Size = New System.Drawing.Size(48, 13)
        Me.Lbemail.TabIndex = 148
        Me.Lbemail.Text = "E-mail"
        Me.Lbemail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtAremail
        '
        Me.TxtAremail.Location = New System.Drawing.Point(780, 116)
        Me.TxtAremail.MaxLength = 150
        Me.TxtAremail.Name = "TxtAremail"
        Me.TxtAremail.ReadOnly = True
        Me.TxtAremail.Size = New System.Drawing.Size(208, 20)
        Me.TxtAremail.TabIndex = 13
        Me.TxtAremail.TabStop = False
        '
        'LbApfax
        '
        Me.LbApfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApfax.Location = New System.Drawing.Point(298, 119)
        Me.LbApfax.Name = "LbApfax"
        Me.LbApfax.Size = New System.Drawing.Size(61, 13)
        Me.LbApfax.TabIndex = 146
        Me.LbApfax.Text = "แฟกซ์"
        Me.LbApfax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtArfax
        '
        Me.TxtArfax.Location = New System.Drawing.Point(362, 116)
        Me.TxtArfax.MaxLength = 100
        Me.TxtArfax.Name = "TxtArfax"
        Me.TxtArfax.ReadOnly = True
        Me.TxtArfax.Size = New System.Drawing.Size(355, 20)
        Me.TxtArfax.TabIndex = 12
        Me.TxtArfax.TabStop = False
        '
        'TxtTimes
        '
        Me.TxtTimes.Location = New System.Drawing.Point(582, 12)
        Me.TxtTimes.Mask = "00:00:00"
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Size = New System.Drawing.Size(73, 20)
        Me.TxtTimes.TabIndex = 2
        Me.TxtTimes.ValidatingType = GetType(Date)
        '
        'LbTimes
        '
        Me.LbTimes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTimes.Location = New System.Drawing.Point(515, 15)
        Me.LbTimes.Name = "LbTimes"
        Me.LbTimes.Size = New System.Drawing.Size(61, 13)
        Me.LbTimes.TabIndex = 143
        Me.LbTimes.Text = "เวลา"
        Me.LbTimes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboTaxtype
        '
        Me.ComboTaxtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTaxtype.Enabled = False
        Me.ComboTaxtype.FormattingEnabled = True
        Me.ComboTaxtype.Items.AddRange(New Object() {"1 = สินค้ารวมภาษี", "2 = สินค้าแยกภาษี", "3 = ไม่คิดภาษี"})
        Me.ComboTaxtype.Location = New System.Drawing.Point(582, 142)
        Me.ComboTaxtype.Name = "ComboTaxtype"
        Me.ComboTaxtype.Size = New System.Drawing.Size(135, 21)
        Me.ComboTaxtype.TabIndex = 16
        Me.ComboTaxtype.TabStop = False
        '
        'LbSaletype
        '
        Me.LbSaletype.AutoSize = True
        Me.LbSaletype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaletype.Location = New System.Drawing.Point(7, 145)
        Me.LbSaletype.Name = "LbSaletype"
        Me.LbSaletype.Size = New System.Drawing.Size(80, 13)
        Me.LbSaletype.TabIndex = 141
        Me.LbSaletype.Text = "ประเภทการขาย"
        '
        'LbTaxtype
        '
        Me.LbTaxtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxtype.Location = New System.Drawing.Point(512, 145)
        Me.LbTaxtype.Name = "LbTaxtype"
        Me.LbTaxtype.Size = New System.Drawing.Size(64, 13)
        Me.LbTaxtype.TabIndex = 142
        Me.LbTaxtype.Text = "ชนิดภาษี"
        Me.LbTaxtype.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboSaletype
        '
        Me.ComboSaletype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSaletype.Enabled = False
        Me.ComboSaletype.FormattingEnabled = True
        Me.ComboSaletype.Items.AddRange(New Object() {"1 = สด", "2 = เชื่อ", "3 = ฟรี", "4 = อื่นๆ"})
        Me.ComboSaletype.Location = New System.Drawing.Point(98, 142)
        Me.ComboSaletype.Name = "ComboSaletype"
        Me.ComboSaletype.Size = New System.Drawing.Size(176, 21)
        Me.ComboSaletype.TabIndex = 14
        Me.ComboSaletype.TabStop = False
        '
        'LbTaxrate
        '
        Me.LbTaxrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxrate.Location = New System.Drawing.Point(723, 145)
        Me.LbTaxrate.Name = "LbTaxrate"
        Me.LbTaxrate.Size = New System.Drawing.Size(51, 13)
        Me.LbTaxrate.TabIndex = 140
        Me.LbTaxrate.Text = "อัตราภาษี"
        Me.LbTaxrate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTaxrate
        '
        Me.TxtTaxrate.Location = New System.Drawing.Point(780, 142)
        Me.TxtTaxrate.Name = "TxtTaxrate"
        Me.TxtTaxrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTaxrate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTaxrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.ReadOnly = True
        Me.TxtTaxrate.Size = New System.Drawing.Size(208, 20)
        Me.TxtTaxrate.TabIndex = 17
        Me.TxtTaxrate.TabStop = False
        '
        'LbArtitle
        '
        Me.LbArtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtitle.Location = New System.Drawing.Point(293, 67)
        Me.LbArtitle.Name = "LbArtitle"
        Me.LbArtitle.Size = New System.Drawing.Size(65, 13)
        Me.LbArtitle.TabIndex = 98
        Me.LbArtitle.Text = "คำนำหน้าชื่อ"
        Me.LbArtitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtArtitle
        '
        Me.TxtArtitle.Location = New System.Drawing.Point(362, 64)
        Me.TxtArtitle.MaxLength = 50
        Me.TxtArtitle.Name = "TxtArtitle"
        Me.TxtArtitle.ReadOnly = True
        Me.TxtArtitle.Size = New System.Drawing.Size(133, 20)
        Me.TxtArtitle.TabIndex = 7
        Me.TxtArtitle.TabStop = False
        '
        'BtnSeekSaledoc
        '
        Me.BtnSeekSaledoc.Image = CType(resources.GetObject("BtnSeekSaledoc.Image"), System.Drawing.Image)
        Me.BtnSeekSaledoc.Location = New System.Drawing.Point(247, 36)
        Me.BtnSeekSaledoc.Name = "BtnSeekSaledoc"
        Me.BtnSeekSaledoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekSaledoc.TabIndex = 95
        Me.BtnSeekSaledoc.TabStop = False
        Me.BtnSeekSaledoc.UseVisualStyleBackColor = True
        '
        'TxtSaledoc
        '
        Me.TxtSaledoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSaledoc.Location = New System.Drawing.Point(98, 38)
        Me.TxtSaledoc.MaxLength = 30
        Me.TxtSaledoc.Name = "TxtSaledoc"
        Me.TxtSaledoc.Size = New System.Drawing.Size(143, 20)
        Me.TxtSaledoc.TabIndex = 3
        '
        'LbSaledoc
        '
        Me.LbSaledoc.AutoSize = True
        Me.LbSaledoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaledoc.Location = New System.Drawing.Point(7, 41)
        Me.LbSaledoc.Name = "LbSaledoc"
        Me.LbSaledoc.Size = New System.Drawing.Size(67, 13)
        Me.LbSaledoc.TabIndex = 93
        Me.LbSaledoc.Text = "เลขที่การขาย"
        '
        'TxtArcode
        '
        Me.TxtArcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcode.Location = New System.Drawing.Point(98, 64)
        Me.TxtArcode.MaxLength = 30
        Me.TxtArcode.Name = "TxtArcode"
        Me.TxtArcode.ReadOnly = True
        Me.TxtArcode.Size = New System.Drawing.Size(176, 20)
        Me.TxtArcode.TabIndex = 6
        Me.TxtArcode.TabStop = False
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
        Me.TabControlFHD.TabIndex = 11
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
        Me.TabPage4.Controls.Add(Me.BtnSeekarreduce)
        Me.TabPage4.Controls.Add(Me.TxtSeekarreduce)
        Me.TabPage4.Controls.Add(Me.GridControlSeekarreduce)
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
        'BtnSeekarreduce
        '
        Me.BtnSeekarreduce.Image = CType(resources.GetObject("BtnSeekarreduce.Image"), System.Drawing.Image)
        Me.BtnSeekarreduce.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekarreduce.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekarreduce.Name = "BtnSeekarreduce"
        Me.BtnSeekarreduce.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekarreduce.TabIndex = 116
        Me.BtnSeekarreduce.Text = "ค้น (F7)"
        Me.BtnSeekarreduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekarreduce.UseVisualStyleBackColor = True
        '
        'TxtSeekarreduce
        '
        Me.TxtSeekarreduce.Location = New System.Drawing.Point(370, 13)
        Me.TxtSeekarreduce.MaxLength = 200
        Me.TxtSeekarreduce.Name = "TxtSeekarreduce"
        Me.TxtSeekarreduce.Size = New System.Drawing.Size(237, 20)
        Me.TxtSeekarreduce.TabIndex = 115
        '
        'GridControlSeekarreduce
        '
        Me.GridControlSeekarreduce.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekarreduce.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekarreduce.MainView = Me.GridViewSeekarreduce
        Me.GridControlSeekarreduce.Name = "GridControlSeekarreduce"
        Me.GridControlSeekarreduce.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpSeekAmount})
        Me.GridControlSeekarreduce.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekarreduce.TabIndex = 114
        Me.GridControlSeekarreduce.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekarreduce})
        '
        'GridViewSeekarreduce
        '
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekarreduce.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekarreduce.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarreduce.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekarreduce.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarreduce.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarreduce.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarreduce.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarreduce.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekarreduce.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekarreduce.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekarreduce.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekarreduce.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekarreduce.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekarreduce.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarreduce.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekarreduce.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarreduce.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarreduce.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarreduce.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarreduce.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarreduce.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarreduce.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekarreduce.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekarreduce.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekarreduce.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Days, Me.Docno, Me.Arname, Me.Newall})
        Me.GridViewSeekarreduce.GridControl = Me.GridControlSeekarreduce
        Me.GridViewSeekarreduce.Name = "GridViewSeekarreduce"
        Me.GridViewSeekarreduce.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekarreduce.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekarreduce.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekarreduce.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekarreduce.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekarreduce.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekarreduce.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekarreduce.OptionsView.ShowIndicator = False
        Me.GridViewSeekarreduce.PaintStyleName = "Office2003"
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
        Me.Days.Width = 128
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
        'Newall
        '
        Me.Newall.Caption = "รวมลดหนี้"
        Me.Newall.ColumnEdit = Me.RpSeekAmount
        Me.Newall.DisplayFormat.FormatString = "n2"
        Me.Newall.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Newall.FieldName = "Newall"
        Me.Newall.Name = "Newall"
        Me.Newall.OptionsColumn.AllowEdit = False
        Me.Newall.OptionsColumn.AllowFocus = False
        Me.Newall.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Newall.OptionsFilter.AllowAutoFilter = False
        Me.Newall.OptionsFilter.AllowFilter = False
        Me.Newall.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Totalremain", "n2")})
        Me.Newall.Visible = True
        Me.Newall.VisibleIndex = 3
        Me.Newall.Width = 116
        '
        'RpSeekAmount
        '
        Me.RpSeekAmount.AutoHeight = False
        Me.RpSeekAmount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpSeekAmount.Name = "RpSeekAmount"
        '
        'Frm_arreduce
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
        Me.Name = "Frm_arreduce"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการลดหนี้ให้ลูกหนี้"
        CType(Me.RpStcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpUscount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpLocationcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalamount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtTotalnovat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalreduce.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSaleday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSaleday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtOldmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNewtax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNewdiff.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNewall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNewmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotaltax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotaltrade.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlSeekarreduce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekarreduce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSeekAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
