Partial Class Frm_apcard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_apcard))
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
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabApdepositcode = New System.Windows.Forms.TabPage()
        Me.LbCondition = New System.Windows.Forms.Label()
        Me.ComboShow = New System.Windows.Forms.ComboBox()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.LbEndday = New System.Windows.Forms.Label()
        Me.TxtTotalcredit = New DevExpress.XtraEditors.CalcEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LbBeginday = New System.Windows.Forms.Label()
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit()
        Me.TxtApcreditmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbApcreditmoney = New System.Windows.Forms.Label()
        Me.TxtApfax = New System.Windows.Forms.TextBox()
        Me.TxtAptel = New System.Windows.Forms.TextBox()
        Me.LbApfax = New System.Windows.Forms.Label()
        Me.LbAptel = New System.Windows.Forms.Label()
        Me.TxtApcode = New System.Windows.Forms.TextBox()
        Me.LbApcode = New System.Windows.Forms.Label()
        Me.BtnSeekApcode = New System.Windows.Forms.Button()
        Me.TxtApemail = New System.Windows.Forms.TextBox()
        Me.TxtAptitle = New System.Windows.Forms.TextBox()
        Me.TxtApname = New System.Windows.Forms.TextBox()
        Me.TxtApaddr1 = New System.Windows.Forms.TextBox()
        Me.TxtApaddr2 = New System.Windows.Forms.TextBox()
        Me.LbApemail = New System.Windows.Forms.Label()
        Me.LbAptitle = New System.Windows.Forms.Label()
        Me.LbApname = New System.Windows.Forms.Label()
        Me.LbApaddr = New System.Windows.Forms.Label()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Days = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpDays = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.Times = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Refdoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Podoc = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.Status = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpStatus = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RpDeposit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpRefdoc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeektopic = New System.Windows.Forms.Button()
        Me.TxtSeektopic = New System.Windows.Forms.TextBox()
        Me.GridControlSeekapcard = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekapcard = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Apcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalcreditmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalcreditmoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabApdepositcode.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalcredit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtApcreditmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDays.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDateline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDateline.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalpayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalreduce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotaladd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalcredit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDeposit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpRefdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekapcard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekapcard, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'GridView2
        '
        Me.GridView2.Name = "GridView2"
        '
        'TabApdepositcode
        '
        Me.TabApdepositcode.BackColor = System.Drawing.SystemColors.Control
        Me.TabApdepositcode.Controls.Add(Me.LbCondition)
        Me.TabApdepositcode.Controls.Add(Me.ComboShow)
        Me.TabApdepositcode.Controls.Add(Me.BtnRefresh)
        Me.TabApdepositcode.Controls.Add(Me.TxtEndday)
        Me.TabApdepositcode.Controls.Add(Me.LbEndday)
        Me.TabApdepositcode.Controls.Add(Me.TxtTotalcredit)
        Me.TabApdepositcode.Controls.Add(Me.Label1)
        Me.TabApdepositcode.Controls.Add(Me.LbBeginday)
        Me.TabApdepositcode.Controls.Add(Me.TxtBeginday)
        Me.TabApdepositcode.Controls.Add(Me.TxtApcreditmoney)
        Me.TabApdepositcode.Controls.Add(Me.LbApcreditmoney)
        Me.TabApdepositcode.Controls.Add(Me.TxtApfax)
        Me.TabApdepositcode.Controls.Add(Me.TxtAptel)
        Me.TabApdepositcode.Controls.Add(Me.LbApfax)
        Me.TabApdepositcode.Controls.Add(Me.LbAptel)
        Me.TabApdepositcode.Controls.Add(Me.TxtApcode)
        Me.TabApdepositcode.Controls.Add(Me.LbApcode)
        Me.TabApdepositcode.Controls.Add(Me.BtnSeekApcode)
        Me.TabApdepositcode.Controls.Add(Me.TxtApemail)
        Me.TabApdepositcode.Controls.Add(Me.TxtAptitle)
        Me.TabApdepositcode.Controls.Add(Me.TxtApname)
        Me.TabApdepositcode.Controls.Add(Me.TxtApaddr1)
        Me.TabApdepositcode.Controls.Add(Me.TxtApaddr2)
        Me.TabApdepositcode.Controls.Add(Me.LbApemail)
        Me.TabApdepositcode.Controls.Add(Me.LbAptitle)
        Me.TabApdepositcode.Controls.Add(Me.LbApname)
        Me.TabApdepositcode.Controls.Add(Me.LbApaddr)
        Me.TabApdepositcode.Controls.Add(Me.GridControl)
        Me.TabApdepositcode.Controls.Add(Me.ShapeContainer1)
        Me.TabApdepositcode.ImageIndex = 0
        Me.TabApdepositcode.Location = New System.Drawing.Point(4, 23)
        Me.TabApdepositcode.Name = "TabApdepositcode"
        Me.TabApdepositcode.Padding = New System.Windows.Forms.Padding(3)
        Me.TabApdepositcode.Size = New System.Drawing.Size(996, 783)
        Me.TabApdepositcode.TabIndex = 0
        Me.TabApdepositcode.Text = "ข้อมูลการ์ดเจ้าหนี้"
        '
        'LbCondition
        '
        Me.LbCondition.AutoSize = True
        Me.LbCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCondition.Location = New System.Drawing.Point(16, 744)
        Me.LbCondition.Name = "LbCondition"
        Me.LbCondition.Size = New System.Drawing.Size(43, 13)
        Me.LbCondition.TabIndex = 304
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
        Me.ComboShow.TabIndex = 5
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Image = CType(resources.GetObject("BtnRefresh.Image"), System.Drawing.Image)
        Me.BtnRefresh.Location = New System.Drawing.Point(306, 688)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(70, 48)
        Me.BtnRefresh.TabIndex = 6
        Me.BtnRefresh.TabStop = False
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = Nothing
        Me.TxtEndday.Location = New System.Drawing.Point(107, 715)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtEndday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtEndday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtEndday.Size = New System.Drawing.Size(193, 20)
        Me.TxtEndday.TabIndex = 4
        '
        'LbEndday
        '
        Me.LbEndday.AutoSize = True
        Me.LbEndday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndday.Location = New System.Drawing.Point(16, 718)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(19, 13)
        Me.LbEndday.TabIndex = 142
        Me.LbEndday.Text = "ถึง"
        '
        'TxtTotalcredit
        '
        Me.TxtTotalcredit.Location = New System.Drawing.Point(856, 715)
        Me.TxtTotalcredit.Name = "TxtTotalcredit"
        Me.TxtTotalcredit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtTotalcredit.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.TxtTotalcredit.Properties.Appearance.Options.UseForeColor = True
        Me.TxtTotalcredit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalcredit.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalcredit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalcredit.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalcredit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalcredit.Properties.Mask.EditMask = "n2"
        Me.TxtTotalcredit.Properties.ReadOnly = True
        Me.TxtTotalcredit.Size = New System.Drawing.Size(132, 20)
        Me.TxtTotalcredit.TabIndex = 8
        Me.TxtTotalcredit.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(795, 718)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 141
        Me.Label1.Text = "รวมคงค้าง"
        '
        'LbBeginday
        '
        Me.LbBeginday.AutoSize = True
        Me.LbBeginday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginday.Location = New System.Drawing.Point(16, 692)
        Me.LbBeginday.Name = "LbBeginday"
        Me.LbBeginday.Size = New System.Drawing.Size(85, 13)
        Me.LbBeginday.TabIndex = 139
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
        Me.TxtBeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtBeginday.Size = New System.Drawing.Size(193, 20)
        Me.TxtBeginday.TabIndex = 3
        '
        'TxtApcreditmoney
        '
        Me.TxtApcreditmoney.Location = New System.Drawing.Point(642, 715)
        Me.TxtApcreditmoney.Name = "TxtApcreditmoney"
        Me.TxtApcreditmoney.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtApcreditmoney.Properties.Appearance.ForeColor = System.Drawing.Color.Green
        Me.TxtApcreditmoney.Properties.Appearance.Options.UseForeColor = True
        Me.TxtApcreditmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtApcreditmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtApcreditmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApcreditmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtApcreditmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApcreditmoney.Properties.Mask.EditMask = "n2"
        Me.TxtApcreditmoney.Properties.ReadOnly = True
        Me.TxtApcreditmoney.Size = New System.Drawing.Size(129, 20)
        Me.TxtApcreditmoney.TabIndex = 7
        Me.TxtApcreditmoney.TabStop = False
        '
        'LbApcreditmoney
        '
        Me.LbApcreditmoney.AutoSize = True
        Me.LbApcreditmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcreditmoney.Location = New System.Drawing.Point(568, 718)
        Me.LbApcreditmoney.Name = "LbApcreditmoney"
        Me.LbApcreditmoney.Size = New System.Drawing.Size(68, 13)
        Me.LbApcreditmoney.TabIndex = 135
        Me.LbApcreditmoney.Text = "วงเงินเครดิต"
        '
        'TxtApfax
        '
        Me.TxtApfax.Location = New System.Drawing.Point(472, 94)
        Me.TxtApfax.MaxLength = 100
        Me.TxtApfax.Name = "TxtApfax"
        Me.TxtApfax.ReadOnly = True
        Me.TxtApfax.Size = New System.Drawing.Size(165, 20)
        Me.TxtApfax.TabIndex = 8
        Me.TxtApfax.TabStop = False
        '
        'TxtAptel
        '
        Me.TxtAptel.Location = New System.Drawing.Point(93, 94)
        Me.TxtAptel.MaxLength = 100
        Me.TxtAptel.Name = "TxtAptel"
        Me.TxtAptel.ReadOnly = True
        Me.TxtAptel.Size = New System.Drawing.Size(330, 20)
        Me.TxtAptel.TabIndex = 7
        Me.TxtAptel.TabStop = False
        '
        'LbApfax
        '
        Me.LbApfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApfax.Location = New System.Drawing.Point(429, 97)
        Me.LbApfax.Name = "LbApfax"
        Me.LbApfax.Size = New System.Drawing.Size(37, 13)
        Me.LbApfax.TabIndex = 128
        Me.LbApfax.Text = "แฟกซ์"
        Me.LbApfax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbAptel
        '
        Me.LbAptel.AutoSize = True
        Me.LbAptel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAptel.Location = New System.Drawing.Point(12, 97)
        Me.LbAptel.Name = "LbAptel"
        Me.LbAptel.Size = New System.Drawing.Size(48, 13)
        Me.LbAptel.TabIndex = 127
        Me.LbAptel.Text = "โทรศัพท์"
        '
        'TxtApcode
        '
        Me.TxtApcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtApcode.Location = New System.Drawing.Point(93, 16)
        Me.TxtApcode.MaxLength = 30
        Me.TxtApcode.Name = "TxtApcode"
        Me.TxtApcode.Size = New System.Drawing.Size(183, 20)
        Me.TxtApcode.TabIndex = 0
        '
        'LbApcode
        '
        Me.LbApcode.AutoSize = True
        Me.LbApcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcode.Location = New System.Drawing.Point(12, 19)
        Me.LbApcode.Name = "LbApcode"
        Me.LbApcode.Size = New System.Drawing.Size(57, 13)
        Me.LbApcode.TabIndex = 122
        Me.LbApcode.Text = "รหัสเจ้าหนี้"
        '
        'BtnSeekApcode
        '
        Me.BtnSeekApcode.Image = CType(resources.GetObject("BtnSeekApcode.Image"), System.Drawing.Image)
        Me.BtnSeekApcode.Location = New System.Drawing.Point(282, 14)
        Me.BtnSeekApcode.Name = "BtnSeekApcode"
        Me.BtnSeekApcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekApcode.TabIndex = 1
        Me.BtnSeekApcode.TabStop = False
        Me.BtnSeekApcode.UseVisualStyleBackColor = True
        '
        'TxtApemail
        '
        Me.TxtApemail.Location = New System.Drawing.Point(689, 94)
        Me.TxtApemail.MaxLength = 150
        Me.TxtApemail.Name = "TxtApemail"
        Me.TxtApemail.ReadOnly = True
        Me.TxtApemail.Size = New System.Drawing.Size(299, 20)
        Me.TxtApemail.TabIndex = 9
        Me.TxtApemail.TabStop = False
        '
        'TxtAptitle
        '
        Me.TxtAptitle.Location = New System.Drawing.Point(93, 42)
        Me.TxtAptitle.MaxLength = 50
        Me.TxtAptitle.Name = "TxtAptitle"
        Me.TxtAptitle.ReadOnly = True
        Me.TxtAptitle.Size = New System.Drawing.Size(216, 20)
        Me.TxtAptitle.TabIndex = 3
        Me.TxtAptitle.TabStop = False
        '
        'TxtApname
        '
        Me.TxtApname.Location = New System.Drawing.Point(472, 42)
        Me.TxtApname.MaxLength = 150
        Me.TxtApname.Name = "TxtApname"
        Me.TxtApname.ReadOnly = True
        Me.TxtApname.Size = New System.Drawing.Size(516, 20)
        Me.TxtApname.TabIndex = 4
        Me.TxtApname.TabStop = False
        '
        'TxtApaddr1
        '
        Me.TxtApaddr1.Location = New System.Drawing.Point(93, 68)
        Me.TxtApaddr1.MaxLength = 100
        Me.TxtApaddr1.Name = "TxtApaddr1"
        Me.TxtApaddr1.ReadOnly = True
        Me.TxtApaddr1.Size = New System.Drawing.Size(373, 20)
        Me.TxtApaddr1.TabIndex = 5
        Me.TxtApaddr1.TabStop = False
        '
        'TxtApaddr2
        '
        Me.TxtApaddr2.Location = New System.Drawing.Point(472, 68)
        Me.TxtApaddr2.MaxLength = 100
        Me.TxtApaddr2.Name = "TxtApaddr2"
        Me.TxtApaddr2.ReadOnly = True
        Me.TxtApaddr2.Size = New System.Drawing.Size(516, 20)
        Me.TxtApaddr2.TabIndex = 6
        Me.TxtApaddr2.TabStop = False
        '
        'LbApemail
        '
        Me.LbApemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApemail.Location = New System.Drawing.Point(633, 97)
        Me.LbApemail.Name = "LbApemail"
        Me.LbApemail.Size = New System.Drawing.Size(50, 13)
        Me.LbApemail.TabIndex = 101
        Me.LbApemail.Text = "E-Mail"
        Me.LbApemail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbAptitle
        '
        Me.LbAptitle.AutoSize = True
        Me.LbAptitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAptitle.Location = New System.Drawing.Point(12, 45)
        Me.LbAptitle.Name = "LbAptitle"
        Me.LbAptitle.Size = New System.Drawing.Size(65, 13)
        Me.LbAptitle.TabIndex = 90
        Me.LbAptitle.Text = "คำนำหน้าชื่อ"
        '
        'LbApname
        '
        Me.LbApname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApname.Location = New System.Drawing.Point(432, 45)
        Me.LbApname.Name = "LbApname"
        Me.LbApname.Size = New System.Drawing.Size(34, 13)
        Me.LbApname.TabIndex = 73
        Me.LbApname.Text = "ชื่อ"
        Me.LbApname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbApaddr
        '
        Me.LbApaddr.AutoSize = True
        Me.LbApaddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApaddr.Location = New System.Drawing.Point(12, 71)
        Me.LbApaddr.Name = "LbApaddr"
        Me.LbApaddr.Size = New System.Drawing.Size(74, 13)
        Me.LbApaddr.TabIndex = 75
        Me.LbApaddr.Text = "ที่อยู่ที่ติดต่อได้"
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(9, 120)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.RpDeposit, Me.RpStatus, Me.RpRefdoc, Me.RpTotalmoney, Me.RpTotalpayment, Me.RpTotalreduce, Me.RpTotaladd, Me.RpTotalcredit, Me.RpDays, Me.RpDateline})
        Me.GridControl.Size = New System.Drawing.Size(979, 545)
        Me.GridControl.TabIndex = 2
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView, Me.GridView3})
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Days, Me.Times, Me.Refdoc, Me.Podoc, Me.Dateline, Me.Part, Me.Totalmoney, Me.Totalpayment, Me.Totalreduce, Me.Totaladd, Me.Totalcredit, Me.Status})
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
        Me.Item.Caption = "ลำดับ"
        Me.Item.FieldName = "Item"
        Me.Item.Name = "Item"
        Me.Item.OptionsColumn.AllowEdit = False
        Me.Item.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Item.OptionsFilter.AllowAutoFilter = False
        Me.Item.OptionsFilter.AllowFilter = False
        Me.Item.Width = 35
        '
        'Days
        '
        Me.Days.Caption = "วันที่"
        Me.Days.ColumnEdit = Me.RpDays
        Me.Days.DisplayFormat.FormatString = "d"
        Me.Days.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Days.FieldName = "Days"
        Me.Days.Name = "Days"
        Me.Days.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Days.OptionsFilter.AllowAutoFilter = False
        Me.Days.OptionsFilter.AllowFilter = False
        Me.Days.Visible = True
        Me.Days.VisibleIndex = 3
        Me.Days.Width = 79
        '
        'RpDays
        '
        Me.RpDays.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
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
        Me.Times.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Times.OptionsFilter.AllowAutoFilter = False
        Me.Times.OptionsFilter.AllowFilter = False
        Me.Times.Width = 54
        '
        'Refdoc
        '
        Me.Refdoc.Caption = "เลขที่ใบรับ"
        Me.Refdoc.FieldName = "Refdoc"
        Me.Refdoc.Name = "Refdoc"
        Me.Refdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Refdoc.OptionsColumn.ReadOnly = True
        Me.Refdoc.OptionsFilter.AllowAutoFilter = False
        Me.Refdoc.OptionsFilter.AllowFilter = False
        Me.Refdoc.Visible = True
        Me.Refdoc.VisibleIndex = 1
        Me.Refdoc.Width = 76
        '
        'Podoc
        '
        Me.Podoc.Caption = "เลขที่ใบสั่งซื้อ"
        Me.Podoc.FieldName = "Podoc"
        Me.Podoc.Name = "Podoc"
        Me.Podoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Podoc.OptionsFilter.AllowAutoFilter = False
        Me.Podoc.OptionsFilter.AllowFilter = False
        Me.Podoc.Visible = True
        Me.Podoc.VisibleIndex = 2
        Me.Podoc.Width = 77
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
        Me.Dateline.Width = 78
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
        Me.Part.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Part.OptionsFilter.AllowAutoFilter = False
        Me.Part.OptionsFilter.AllowFilter = False
        Me.Part.Visible = True
        Me.Part.VisibleIndex = 4
        Me.Part.Width = 129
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
        Me.Totalmoney.VisibleIndex = 5
        Me.Totalmoney.Width = 61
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
        Me.Totalpayment.VisibleIndex = 6
        Me.Totalpayment.Width = 63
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
        Me.Totalreduce.VisibleIndex = 7
        Me.Totalreduce.Width = 63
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
        Me.Totaladd.VisibleIndex = 8
        Me.Totaladd.Width = 63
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
        Me.Totalcredit.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Totalcredit", "{0:n2}")})
        Me.Totalcredit.Visible = True
        Me.Totalcredit.VisibleIndex = 9
        Me.Totalcredit.Width = 63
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
        Me.Status.VisibleIndex = 10
        Me.Status.Width = 73
        '
        'RpStatus
        '
        Me.RpStatus.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpStatus.AutoHeight = False
        Me.RpStatus.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpStatus.Items.AddRange(New Object() {"X = ปกติ", "C = ยกเลิก"})
        Me.RpStatus.Name = "RpStatus"
        Me.RpStatus.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'RpDeposit
        '
        Me.RpDeposit.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpDeposit.AutoHeight = False
        Me.RpDeposit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpDeposit.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpDeposit.DisplayFormat.FormatString = "n2"
        Me.RpDeposit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpDeposit.EditFormat.FormatString = "n2"
        Me.RpDeposit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpDeposit.Mask.EditMask = "n2"
        Me.RpDeposit.Name = "RpDeposit"
        '
        'RpRefdoc
        '
        Me.RpRefdoc.AutoHeight = False
        Me.RpRefdoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpRefdoc.Name = "RpRefdoc"
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GridControl
        Me.GridView3.Name = "GridView3"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(990, 777)
        Me.ShapeContainer1.TabIndex = 302
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.RectangleShape1.Location = New System.Drawing.Point(6, 674)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(390, 92)
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabApdepositcode)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 810)
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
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
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeektopic)
        Me.TabPage4.Controls.Add(Me.TxtSeektopic)
        Me.TabPage4.Controls.Add(Me.GridControlSeekapcard)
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
        Me.BtnCleartext.Location = New System.Drawing.Point(599, 11)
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
        'BtnSeektopic
        '
        Me.BtnSeektopic.Image = CType(resources.GetObject("BtnSeektopic.Image"), System.Drawing.Image)
        Me.BtnSeektopic.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeektopic.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeektopic.Name = "BtnSeektopic"
        Me.BtnSeektopic.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeektopic.TabIndex = 116
        Me.BtnSeektopic.Text = "ค้น (F7)"
        Me.BtnSeektopic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeektopic.UseVisualStyleBackColor = True
        '
        'TxtSeektopic
        '
        Me.TxtSeektopic.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeektopic.MaxLength = 200
        Me.TxtSeektopic.Name = "TxtSeektopic"
        Me.TxtSeektopic.Size = New System.Drawing.Size(449, 20)
        Me.TxtSeektopic.TabIndex = 115
        '
        'GridControlSeekapcard
        '
        Me.GridControlSeekapcard.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekapcard.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekapcard.MainView = Me.GridViewSeekapcard
        Me.GridControlSeekapcard.Name = "GridControlSeekapcard"
        Me.GridControlSeekapcard.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpTotalcreditmoney})
        Me.GridControlSeekapcard.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekapcard.TabIndex = 114
        Me.GridControlSeekapcard.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekapcard})
        '
        'GridViewSeekapcard
        '
        Me.GridViewSeekapcard.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekapcard.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekapcard.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekapcard.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekapcard.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekapcard.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekapcard.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekapcard.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekapcard.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekapcard.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekapcard.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekapcard.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekapcard.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekapcard.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekapcard.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekapcard.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekapcard.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekapcard.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekapcard.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekapcard.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekapcard.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekapcard.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekapcard.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapcard.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekapcard.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekapcard.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekapcard.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekapcard.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekapcard.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekapcard.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Apcode, Me.Apname, Me.Totalcreditmoney})
        Me.GridViewSeekapcard.GridControl = Me.GridControlSeekapcard
        Me.GridViewSeekapcard.Name = "GridViewSeekapcard"
        Me.GridViewSeekapcard.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekapcard.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekapcard.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekapcard.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekapcard.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekapcard.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekapcard.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekapcard.OptionsView.ShowIndicator = False
        Me.GridViewSeekapcard.PaintStyleName = "Office2003"
        '
        'Apcode
        '
        Me.Apcode.Caption = "รหัสผู้จำหน่าย"
        Me.Apcode.FieldName = "Apcode"
        Me.Apcode.Name = "Apcode"
        Me.Apcode.OptionsColumn.AllowEdit = False
        Me.Apcode.OptionsColumn.AllowFocus = False
        Me.Apcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Apcode.OptionsFilter.AllowAutoFilter = False
        Me.Apcode.OptionsFilter.AllowFilter = False
        Me.Apcode.Visible = True
        Me.Apcode.VisibleIndex = 0
        Me.Apcode.Width = 128
        '
        'Apname
        '
        Me.Apname.Caption = "ชื่อ - นามสกุล"
        Me.Apname.FieldName = "Apname"
        Me.Apname.Name = "Apname"
        Me.Apname.OptionsColumn.AllowEdit = False
        Me.Apname.OptionsColumn.AllowFocus = False
        Me.Apname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Apname.OptionsFilter.AllowAutoFilter = False
        Me.Apname.OptionsFilter.AllowFilter = False
        Me.Apname.Visible = True
        Me.Apname.VisibleIndex = 1
        Me.Apname.Width = 491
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
        Me.Totalcreditmoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Totalcreditmoney", "{0:n2}")})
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
        'Frm_apcard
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
        Me.Name = "Frm_apcard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการ์ดเจ้าหนี้"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabApdepositcode.ResumeLayout(False)
        Me.TabApdepositcode.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalcredit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtApcreditmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDays.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDateline.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDateline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalpayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalreduce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotaladd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalcredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDeposit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpRefdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekapcard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekapcard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalcreditmoney, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
