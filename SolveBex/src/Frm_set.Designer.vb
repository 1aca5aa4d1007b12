Partial Class Frm_set
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_set))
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
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnRundocLot = New System.Windows.Forms.Button()
        Me.BtnGenQuan = New System.Windows.Forms.Button()
        Me.ComboSetLocationcode = New System.Windows.Forms.ComboBox()
        Me.BtnRefreshSetlocation = New System.Windows.Forms.Button()
        Me.TxtSetcut = New DevExpress.XtraEditors.CalcEdit()
        Me.LbSetcut = New System.Windows.Forms.Label()
        Me.TxtTotalsetcost = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalsetcost = New System.Windows.Forms.Label()
        Me.TxtSetcost = New DevExpress.XtraEditors.CalcEdit()
        Me.LbSetcost = New System.Windows.Forms.Label()
        Me.TxtSetquan = New DevExpress.XtraEditors.CalcEdit()
        Me.LbSetquan = New System.Windows.Forms.Label()
        Me.LbSetSN = New System.Windows.Forms.Label()
        Me.TxtSetinputquan = New DevExpress.XtraEditors.CalcEdit()
        Me.LbSetinputquan = New System.Windows.Forms.Label()
        Me.LbSetSNtype = New System.Windows.Forms.Label()
        Me.ComboSetSNtype = New System.Windows.Forms.ComboBox()
        Me.LbSetminus = New System.Windows.Forms.Label()
        Me.ComboSetminus = New System.Windows.Forms.ComboBox()
        Me.LbSetcosttype = New System.Windows.Forms.Label()
        Me.ComboSetcosttype = New System.Windows.Forms.ComboBox()
        Me.LbSetcuttype = New System.Windows.Forms.Label()
        Me.ComboSetcuttype = New System.Windows.Forms.ComboBox()
        Me.TxtSetSN = New System.Windows.Forms.TextBox()
        Me.LbSetlocationcode = New System.Windows.Forms.Label()
        Me.TxtSetusecount = New System.Windows.Forms.TextBox()
        Me.TxtSetitem = New DevExpress.XtraEditors.CalcEdit()
        Me.LbProjectdes = New System.Windows.Forms.Label()
        Me.TxtProjectdes = New System.Windows.Forms.TextBox()
        Me.LbSetcode = New System.Windows.Forms.Label()
        Me.LbSetdes = New System.Windows.Forms.Label()
        Me.LbSetitem = New System.Windows.Forms.Label()
        Me.TxtSetgroupcode = New System.Windows.Forms.TextBox()
        Me.LbSetgroupcode = New System.Windows.Forms.Label()
        Me.TxtProjectcode = New System.Windows.Forms.TextBox()
        Me.LbProjectcode = New System.Windows.Forms.Label()
        Me.BtnSeekProjectcode = New System.Windows.Forms.Button()
        Me.TxtTimes = New System.Windows.Forms.MaskedTextBox()
        Me.LbTimes = New System.Windows.Forms.Label()
        Me.TxtSetcode = New System.Windows.Forms.TextBox()
        Me.BtnSeekSetcode = New System.Windows.Forms.Button()
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.LbDocno = New System.Windows.Forms.Label()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.TxtSetdes = New System.Windows.Forms.TextBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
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
        Me.Stminus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SNtype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SNshow = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpSN = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpQuan = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Stquan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Sumcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalsetcost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpReduceitemmoney = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpPrice = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekset = New System.Windows.Forms.Button()
        Me.TxtSeekset = New System.Windows.Forms.TextBox()
        Me.GridControlSeekset = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekset = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Days = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Docno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Setcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Setdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalsetcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpSeekAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtSetcut.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalsetcost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSetcost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSetquan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSetinputquan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSetitem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpStcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpUscount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpLocationcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalsetcost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlSeekset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekset, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabPage1.Controls.Add(Me.BtnRundocLot)
        Me.TabPage1.Controls.Add(Me.BtnGenQuan)
        Me.TabPage1.Controls.Add(Me.ComboSetLocationcode)
        Me.TabPage1.Controls.Add(Me.BtnRefreshSetlocation)
        Me.TabPage1.Controls.Add(Me.TxtSetcut)
        Me.TabPage1.Controls.Add(Me.LbSetcut)
        Me.TabPage1.Controls.Add(Me.TxtTotalsetcost)
        Me.TabPage1.Controls.Add(Me.LbTotalsetcost)
        Me.TabPage1.Controls.Add(Me.TxtSetcost)
        Me.TabPage1.Controls.Add(Me.LbSetcost)
        Me.TabPage1.Controls.Add(Me.TxtSetquan)
        Me.TabPage1.Controls.Add(Me.LbSetquan)
        Me.TabPage1.Controls.Add(Me.LbSetSN)
        Me.TabPage1.Controls.Add(Me.TxtSetinputquan)
        Me.TabPage1.Controls.Add(Me.LbSetinputquan)
        Me.TabPage1.Controls.Add(Me.LbSetSNtype)
        Me.TabPage1.Controls.Add(Me.ComboSetSNtype)
        Me.TabPage1.Controls.Add(Me.LbSetminus)
        Me.TabPage1.Controls.Add(Me.ComboSetminus)
        Me.TabPage1.Controls.Add(Me.LbSetcosttype)
        Me.TabPage1.Controls.Add(Me.ComboSetcosttype)
        Me.TabPage1.Controls.Add(Me.LbSetcuttype)
        Me.TabPage1.Controls.Add(Me.ComboSetcuttype)
        Me.TabPage1.Controls.Add(Me.TxtSetSN)
        Me.TabPage1.Controls.Add(Me.LbSetlocationcode)
        Me.TabPage1.Controls.Add(Me.TxtSetusecount)
        Me.TabPage1.Controls.Add(Me.TxtSetitem)
        Me.TabPage1.Controls.Add(Me.LbProjectdes)
        Me.TabPage1.Controls.Add(Me.TxtProjectdes)
        Me.TabPage1.Controls.Add(Me.LbSetcode)
        Me.TabPage1.Controls.Add(Me.LbSetdes)
        Me.TabPage1.Controls.Add(Me.LbSetitem)
        Me.TabPage1.Controls.Add(Me.TxtSetgroupcode)
        Me.TabPage1.Controls.Add(Me.LbSetgroupcode)
        Me.TabPage1.Controls.Add(Me.TxtProjectcode)
        Me.TabPage1.Controls.Add(Me.LbProjectcode)
        Me.TabPage1.Controls.Add(Me.BtnSeekProjectcode)
        Me.TabPage1.Controls.Add(Me.TxtTimes)
        Me.TabPage1.Controls.Add(Me.LbTimes)
        Me.TabPage1.Controls.Add(Me.TxtSetcode)
        Me.TabPage1.Controls.Add(Me.BtnSeekSetcode)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.TxtSetdes)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลการจัดชุดสินค้า"
        '
        'BtnRundocLot
        '
        Me.BtnRundocLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundocLot.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundocLot.Location = New System.Drawing.Point(281, 141)
        Me.BtnRundocLot.Name = "BtnRundocLot"
        Me.BtnRundocLot.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundocLot.TabIndex = 222
        Me.BtnRundocLot.TabStop = False
        Me.BtnRundocLot.Text = "R"
        Me.BtnRundocLot.UseVisualStyleBackColor = True
        '
        'BtnGenQuan
        '
        Me.BtnGenQuan.Image = CType(resources.GetObject("BtnGenQuan.Image"), System.Drawing.Image)
        Me.BtnGenQuan.Location = New System.Drawing.Point(576, 141)
        Me.BtnGenQuan.Name = "BtnGenQuan"
        Me.BtnGenQuan.Size = New System.Drawing.Size(27, 23)
        Me.BtnGenQuan.TabIndex = 221
        Me.BtnGenQuan.TabStop = False
        Me.BtnGenQuan.Tag = ""
        Me.BtnGenQuan.UseVisualStyleBackColor = True
        '
        'ComboSetLocationcode
        '
        Me.ComboSetLocationcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSetLocationcode.FormattingEnabled = True
        Me.ComboSetLocationcode.Location = New System.Drawing.Point(89, 116)
        Me.ComboSetLocationcode.Name = "ComboSetLocationcode"
        Me.ComboSetLocationcode.Size = New System.Drawing.Size(153, 21)
        Me.ComboSetLocationcode.TabIndex = 11
        '
        'BtnRefreshSetlocation
        '
        Me.BtnRefreshSetlocation.Image = CType(resources.GetObject("BtnRefreshSetlocation.Image"), System.Drawing.Image)
        Me.BtnRefreshSetlocation.Location = New System.Drawing.Point(248, 116)
        Me.BtnRefreshSetlocation.Name = "BtnRefreshSetlocation"
        Me.BtnRefreshSetlocation.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshSetlocation.TabIndex = 220
        Me.BtnRefreshSetlocation.TabStop = False
        Me.BtnRefreshSetlocation.UseVisualStyleBackColor = True
        '
        'TxtSetcut
        '
        Me.TxtSetcut.Location = New System.Drawing.Point(698, 90)
        Me.TxtSetcut.Name = "TxtSetcut"
        Me.TxtSetcut.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtSetcut.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtSetcut.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtSetcut.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetcut.Properties.EditFormat.FormatString = "n2"
        Me.TxtSetcut.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetcut.Properties.Mask.EditMask = "n2"
        Me.TxtSetcut.Properties.ReadOnly = True
        Me.TxtSetcut.Size = New System.Drawing.Size(93, 20)
        Me.TxtSetcut.TabIndex = 9
        '
        'LbSetcut
        '
        Me.LbSetcut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetcut.Location = New System.Drawing.Point(621, 93)
        Me.LbSetcut.Name = "LbSetcut"
        Me.LbSetcut.Size = New System.Drawing.Size(71, 13)
        Me.LbSetcut.TabIndex = 219
        Me.LbSetcut.Text = "อัตราตัดสต๊อก"
        Me.LbSetcut.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotalsetcost
        '
        Me.TxtTotalsetcost.Location = New System.Drawing.Point(89, 169)
        Me.TxtTotalsetcost.Name = "TxtTotalsetcost"
        Me.TxtTotalsetcost.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalsetcost.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotalsetcost.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalsetcost.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalsetcost.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalsetcost.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalsetcost.Properties.Mask.EditMask = "n2"
        Me.TxtTotalsetcost.Size = New System.Drawing.Size(186, 20)
        Me.TxtTotalsetcost.TabIndex = 19
        '
        'LbTotalsetcost
        '
        Me.LbTotalsetcost.AutoSize = True
        Me.LbTotalsetcost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalsetcost.Location = New System.Drawing.Point(7, 172)
        Me.LbTotalsetcost.Name = "LbTotalsetcost"
        Me.LbTotalsetcost.Size = New System.Drawing.Size(41, 13)
        Me.LbTotalsetcost.TabIndex = 217
        Me.LbTotalsetcost.Text = "รวมทุน"
        '
        'TxtSetcost
        '
        Me.TxtSetcost.Location = New System.Drawing.Point(877, 143)
        Me.TxtSetcost.Name = "TxtSetcost"
        Me.TxtSetcost.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtSetcost.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtSetcost.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtSetcost.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetcost.Properties.EditFormat.FormatString = "n2"
        Me.TxtSetcost.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetcost.Properties.Mask.EditMask = "n2"
        Me.TxtSetcost.Size = New System.Drawing.Size(111, 20)
        Me.TxtSetcost.TabIndex = 18
        '
        'LbSetcost
        '
        Me.LbSetcost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetcost.Location = New System.Drawing.Point(807, 146)
        Me.LbSetcost.Name = "LbSetcost"
        Me.LbSetcost.Size = New System.Drawing.Size(64, 13)
        Me.LbSetcost.TabIndex = 215
        Me.LbSetcost.Text = "ราคาทุน/@"
        Me.LbSetcost.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtSetquan
        '
        Me.TxtSetquan.Location = New System.Drawing.Point(698, 143)
        Me.TxtSetquan.Name = "TxtSetquan"
        Me.TxtSetquan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtSetquan.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtSetquan.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtSetquan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetquan.Properties.EditFormat.FormatString = "n2"
        Me.TxtSetquan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetquan.Properties.Mask.EditMask = "n2"
        Me.TxtSetquan.Properties.ReadOnly = True
        Me.TxtSetquan.Size = New System.Drawing.Size(93, 20)
        Me.TxtSetquan.TabIndex = 17
        '
        'LbSetquan
        '
        Me.LbSetquan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetquan.Location = New System.Drawing.Point(624, 146)
        Me.LbSetquan.Name = "LbSetquan"
        Me.LbSetquan.Size = New System.Drawing.Size(68, 13)
        Me.LbSetquan.TabIndex = 213
        Me.LbSetquan.Text = "ตัดสต๊อก"
        Me.LbSetquan.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbSetSN
        '
        Me.LbSetSN.AutoSize = True
        Me.LbSetSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetSN.Location = New System.Drawing.Point(7, 146)
        Me.LbSetSN.Name = "LbSetSN"
        Me.LbSetSN.Size = New System.Drawing.Size(76, 13)
        Me.LbSetSN.TabIndex = 211
        Me.LbSetSN.Text = "Series No./Lot"
        '
        'TxtSetinputquan
        '
        Me.TxtSetinputquan.Location = New System.Drawing.Point(398, 143)
        Me.TxtSetinputquan.Name = "TxtSetinputquan"
        Me.TxtSetinputquan.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.TxtSetinputquan.Properties.Appearance.Options.UseForeColor = True
        Me.TxtSetinputquan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtSetinputquan.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtSetinputquan.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtSetinputquan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetinputquan.Properties.EditFormat.FormatString = "n2"
        Me.TxtSetinputquan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetinputquan.Properties.Mask.EditMask = "n2"
        Me.TxtSetinputquan.Size = New System.Drawing.Size(172, 20)
        Me.TxtSetinputquan.TabIndex = 16
        '
        'LbSetinputquan
        '
        Me.LbSetinputquan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetinputquan.Location = New System.Drawing.Point(329, 146)
        Me.LbSetinputquan.Name = "LbSetinputquan"
        Me.LbSetinputquan.Size = New System.Drawing.Size(63, 13)
        Me.LbSetinputquan.TabIndex = 210
        Me.LbSetinputquan.Text = "จำนวน"
        Me.LbSetinputquan.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbSetSNtype
        '
        Me.LbSetSNtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetSNtype.Location = New System.Drawing.Point(804, 119)
        Me.LbSetSNtype.Name = "LbSetSNtype"
        Me.LbSetSNtype.Size = New System.Drawing.Size(67, 13)
        Me.LbSetSNtype.TabIndex = 208
        Me.LbSetSNtype.Text = "ประเภท S/N"
        Me.LbSetSNtype.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboSetSNtype
        '
        Me.ComboSetSNtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSetSNtype.Enabled = False
        Me.ComboSetSNtype.FormattingEnabled = True
        Me.ComboSetSNtype.Items.AddRange(New Object() {"N", "Y", "F"})
        Me.ComboSetSNtype.Location = New System.Drawing.Point(877, 116)
        Me.ComboSetSNtype.Name = "ComboSetSNtype"
        Me.ComboSetSNtype.Size = New System.Drawing.Size(111, 21)
        Me.ComboSetSNtype.TabIndex = 14
        '
        'LbSetminus
        '
        Me.LbSetminus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetminus.Location = New System.Drawing.Point(624, 119)
        Me.LbSetminus.Name = "LbSetminus"
        Me.LbSetminus.Size = New System.Drawing.Size(68, 13)
        Me.LbSetminus.TabIndex = 206
        Me.LbSetminus.Text = "สินค้าติดลบ"
        Me.LbSetminus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboSetminus
        '
        Me.ComboSetminus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSetminus.Enabled = False
        Me.ComboSetminus.FormattingEnabled = True
        Me.ComboSetminus.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboSetminus.Location = New System.Drawing.Point(698, 116)
        Me.ComboSetminus.Name = "ComboSetminus"
        Me.ComboSetminus.Size = New System.Drawing.Size(93, 21)
        Me.ComboSetminus.TabIndex = 13
        '
        'LbSetcosttype
        '
        Me.LbSetcosttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetcosttype.Location = New System.Drawing.Point(326, 119)
        Me.LbSetcosttype.Name = "LbSetcosttype"
        Me.LbSetcosttype.Size = New System.Drawing.Size(66, 13)
        Me.LbSetcosttype.TabIndex = 204
        Me.LbSetcosttype.Text = "ชนิดต้นทุน"
        Me.LbSetcosttype.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboSetcosttype
        '
        Me.ComboSetcosttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSetcosttype.Enabled = False
        Me.ComboSetcosttype.FormattingEnabled = True
        Me.ComboSetcosttype.Items.AddRange(New Object() {"1 = ต้นทุนมาตรฐาน", "2 = ต้นทุนเฉลี่ย", "3 = ไม่คิดต้นทุน"})
        Me.ComboSetcosttype.Location = New System.Drawing.Point(398, 116)
        Me.ComboSetcosttype.Name = "ComboSetcosttype"
        Me.ComboSetcosttype.Size = New System.Drawing.Size(205, 21)
        Me.ComboSetcosttype.TabIndex = 12
        '
        'LbSetcuttype
        '
        Me.LbSetcuttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetcuttype.Location = New System.Drawing.Point(806, 93)
        Me.LbSetcuttype.Name = "LbSetcuttype"
        Me.LbSetcuttype.Size = New System.Drawing.Size(65, 13)
        Me.LbSetcuttype.TabIndex = 202
        Me.LbSetcuttype.Text = "การตัดสต๊อก"
        Me.LbSetcuttype.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboSetcuttype
        '
        Me.ComboSetcuttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSetcuttype.Enabled = False
        Me.ComboSetcuttype.FormattingEnabled = True
        Me.ComboSetcuttype.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboSetcuttype.Location = New System.Drawing.Point(877, 90)
        Me.ComboSetcuttype.Name = "ComboSetcuttype"
        Me.ComboSetcuttype.Size = New System.Drawing.Size(111, 21)
        Me.ComboSetcuttype.TabIndex = 10
        '
        'TxtSetSN
        '
        Me.TxtSetSN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSetSN.Location = New System.Drawing.Point(89, 143)
        Me.TxtSetSN.MaxLength = 80
        Me.TxtSetSN.Name = "TxtSetSN"
        Me.TxtSetSN.Size = New System.Drawing.Size(186, 20)
        Me.TxtSetSN.TabIndex = 15
        '
        'LbSetlocationcode
        '
        Me.LbSetlocationcode.AutoSize = True
        Me.LbSetlocationcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetlocationcode.Location = New System.Drawing.Point(7, 119)
        Me.LbSetlocationcode.Name = "LbSetlocationcode"
        Me.LbSetlocationcode.Size = New System.Drawing.Size(70, 13)
        Me.LbSetlocationcode.TabIndex = 200
        Me.LbSetlocationcode.Text = "รหัสคลังสินค้า"
        '
        'TxtSetusecount
        '
        Me.TxtSetusecount.Location = New System.Drawing.Point(467, 90)
        Me.TxtSetusecount.MaxLength = 150
        Me.TxtSetusecount.Name = "TxtSetusecount"
        Me.TxtSetusecount.ReadOnly = True
        Me.TxtSetusecount.Size = New System.Drawing.Size(136, 20)
        Me.TxtSetusecount.TabIndex = 8
        '
        'TxtSetitem
        '
        Me.TxtSetitem.Location = New System.Drawing.Point(398, 90)
        Me.TxtSetitem.Name = "TxtSetitem"
        Me.TxtSetitem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtSetitem.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtSetitem.Properties.DisplayFormat.FormatString = "n0"
        Me.TxtSetitem.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetitem.Properties.EditFormat.FormatString = "n0"
        Me.TxtSetitem.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetitem.Properties.Mask.EditMask = "n0"
        Me.TxtSetitem.Properties.ReadOnly = True
        Me.TxtSetitem.Size = New System.Drawing.Size(63, 20)
        Me.TxtSetitem.TabIndex = 196
        '
        'LbProjectdes
        '
        Me.LbProjectdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProjectdes.Location = New System.Drawing.Point(326, 41)
        Me.LbProjectdes.Name = "LbProjectdes"
        Me.LbProjectdes.Size = New System.Drawing.Size(66, 13)
        Me.LbProjectdes.TabIndex = 195
        Me.LbProjectdes.Text = "รายละเอียด"
        Me.LbProjectdes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtProjectdes
        '
        Me.TxtProjectdes.Location = New System.Drawing.Point(398, 38)
        Me.TxtProjectdes.MaxLength = 200
        Me.TxtProjectdes.Name = "TxtProjectdes"
        Me.TxtProjectdes.Size = New System.Drawing.Size(590, 20)
        Me.TxtProjectdes.TabIndex = 4
        '
        'LbSetcode
        '
        Me.LbSetcode.AutoSize = True
        Me.LbSetcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetcode.Location = New System.Drawing.Point(7, 67)
        Me.LbSetcode.Name = "LbSetcode"
        Me.LbSetcode.Size = New System.Drawing.Size(52, 13)
        Me.LbSetcode.TabIndex = 192
        Me.LbSetcode.Text = "รหัสสินค้า"
        '
        'LbSetdes
        '
        Me.LbSetdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetdes.Location = New System.Drawing.Point(326, 67)
        Me.LbSetdes.Name = "LbSetdes"
        Me.LbSetdes.Size = New System.Drawing.Size(66, 13)
        Me.LbSetdes.TabIndex = 191
        Me.LbSetdes.Text = "รายละเอียด"
        Me.LbSetdes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbSetitem
        '
        Me.LbSetitem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetitem.Location = New System.Drawing.Point(323, 93)
        Me.LbSetitem.Name = "LbSetitem"
        Me.LbSetitem.Size = New System.Drawing.Size(69, 13)
        Me.LbSetitem.TabIndex = 190
        Me.LbSetitem.Text = "รหัสหน่วยนับ"
        Me.LbSetitem.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtSetgroupcode
        '
        Me.TxtSetgroupcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSetgroupcode.Location = New System.Drawing.Point(89, 90)
        Me.TxtSetgroupcode.MaxLength = 30
        Me.TxtSetgroupcode.Name = "TxtSetgroupcode"
        Me.TxtSetgroupcode.ReadOnly = True
        Me.TxtSetgroupcode.Size = New System.Drawing.Size(186, 20)
        Me.TxtSetgroupcode.TabIndex = 7
        '
        'LbSetgroupcode
        '
        Me.LbSetgroupcode.AutoSize = True
        Me.LbSetgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetgroupcode.Location = New System.Drawing.Point(7, 93)
        Me.LbSetgroupcode.Name = "LbSetgroupcode"
        Me.LbSetgroupcode.Size = New System.Drawing.Size(72, 13)
        Me.LbSetgroupcode.TabIndex = 189
        Me.LbSetgroupcode.Text = "รหัสกลุ่มสินค้า"
        '
        'TxtProjectcode
        '
        Me.TxtProjectcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProjectcode.Location = New System.Drawing.Point(89, 38)
        Me.TxtProjectcode.MaxLength = 30
        Me.TxtProjectcode.Name = "TxtProjectcode"
        Me.TxtProjectcode.Size = New System.Drawing.Size(153, 20)
        Me.TxtProjectcode.TabIndex = 3
        '
        'LbProjectcode
        '
        Me.LbProjectcode.AutoSize = True
        Me.LbProjectcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProjectcode.Location = New System.Drawing.Point(7, 41)
        Me.LbProjectcode.Name = "LbProjectcode"
        Me.LbProjectcode.Size = New System.Drawing.Size(67, 13)
        Me.LbProjectcode.TabIndex = 187
        Me.LbProjectcode.Text = "รหัสโครงการ"
        '
        'BtnSeekProjectcode
        '
        Me.BtnSeekProjectcode.Image = CType(resources.GetObject("BtnSeekProjectcode.Image"), System.Drawing.Image)
        Me.BtnSeekProjectcode.Location = New System.Drawing.Point(248, 36)
        Me.BtnSeekProjectcode.Name = "BtnSeekProjectcode"
        Me.BtnSeekProjectcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekProjectcode.TabIndex = 186
        Me.BtnSeekProjectcode.TabStop = False
        Me.BtnSeekProjectcode.UseVisualStyleBackColor = True
        '
        'TxtTimes
        '
        Me.TxtTimes.Location = New System.Drawing.Point(547, 12)
        Me.TxtTimes.Mask = "00:00:00"
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Size = New System.Drawing.Size(56, 20)
        Me.TxtTimes.TabIndex = 2
        Me.TxtTimes.ValidatingType = GetType(Date)
        '
        'LbTimes
        '
        Me.LbTimes.AutoSize = True
        Me.LbTimes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTimes.Location = New System.Drawing.Point(512, 14)
        Me.LbTimes.Name = "LbTimes"
        Me.LbTimes.Size = New System.Drawing.Size(29, 13)
        Me.LbTimes.TabIndex = 143
        Me.LbTimes.Text = "เวลา"
        '
        'TxtSetcode
        '
        Me.TxtSetcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSetcode.Location = New System.Drawing.Point(89, 64)
        Me.TxtSetcode.MaxLength = 30
        Me.TxtSetcode.Name = "TxtSetcode"
        Me.TxtSetcode.Size = New System.Drawing.Size(153, 20)
        Me.TxtSetcode.TabIndex = 5
        '
        'BtnSeekSetcode
        '
        Me.BtnSeekSetcode.Image = CType(resources.GetObject("BtnSeekSetcode.Image"), System.Drawing.Image)
        Me.BtnSeekSetcode.Location = New System.Drawing.Point(248, 62)
        Me.BtnSeekSetcode.Name = "BtnSeekSetcode"
        Me.BtnSeekSetcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekSetcode.TabIndex = 90
        Me.BtnSeekSetcode.TabStop = False
        Me.BtnSeekSetcode.UseVisualStyleBackColor = True
        '
        'TxtDocno
        '
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.Location = New System.Drawing.Point(89, 12)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(153, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 756)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 88
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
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
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(10, 756)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 87
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(281, 10)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 3
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(248, 10)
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
        Me.LbDays.Location = New System.Drawing.Point(349, 15)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(43, 13)
        Me.LbDays.TabIndex = 71
        Me.LbDays.Text = "วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(398, 12)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(108, 20)
        Me.TxtDays.TabIndex = 1
        '
        'TxtSetdes
        '
        Me.TxtSetdes.Location = New System.Drawing.Point(398, 64)
        Me.TxtSetdes.MaxLength = 200
        Me.TxtSetdes.Name = "TxtSetdes"
        Me.TxtSetdes.ReadOnly = True
        Me.TxtSetdes.Size = New System.Drawing.Size(590, 20)
        Me.TxtSetdes.TabIndex = 6
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(10, 195)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpStcode, Me.RpSN, Me.RpReduceitemmoney, Me.RpLocationcode, Me.RpUscount, Me.RpQuan, Me.RpCost, Me.RpAmount, Me.RpPrice, Me.RpTotalsetcost})
        Me.GridControl.Size = New System.Drawing.Size(978, 555)
        Me.GridControl.TabIndex = 21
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Stcode, Me.Stdes, Me.Stgroupcode, Me.Stitem, Me.Usecount, Me.Stcut, Me.Locationcode, Me.Cuttype, Me.Costtype, Me.Stminus, Me.SNtype, Me.SNshow, Me.Quan, Me.Stquan, Me.Cost, Me.Sumcost})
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
        Me.Stcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stcode.OptionsFilter.AllowAutoFilter = False
        Me.Stcode.OptionsFilter.AllowFilter = False
        Me.Stcode.Visible = True
        Me.Stcode.VisibleIndex = 0
        Me.Stcode.Width = 120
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
        Me.Stdes.Width = 310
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
        Me.Usecount.Width = 110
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
        Me.Locationcode.Width = 113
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
        Me.SNshow.VisibleIndex = 4
        Me.SNshow.Width = 30
        '
        'RpSN
        '
        Me.RpSN.AutoHeight = False
        Me.RpSN.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpSN.Name = "RpSN"
        Me.RpSN.ReadOnly = True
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
        Me.Quan.Width = 54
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
        Me.Cost.VisibleIndex = 6
        Me.Cost.Width = 103
        '
        'RpCost
        '
        Me.RpCost.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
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
        Me.Sumcost.ColumnEdit = Me.RpTotalsetcost
        Me.Sumcost.DisplayFormat.FormatString = "n2"
        Me.Sumcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Sumcost.FieldName = "Sumcost"
        Me.Sumcost.Name = "Sumcost"
        Me.Sumcost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Sumcost.OptionsFilter.AllowAutoFilter = False
        Me.Sumcost.OptionsFilter.AllowFilter = False
        Me.Sumcost.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Sumcost.Visible = True
        Me.Sumcost.VisibleIndex = 7
        Me.Sumcost.Width = 136
        '
        'RpTotalsetcost
        '
        Me.RpTotalsetcost.AutoHeight = False
        Me.RpTotalsetcost.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalsetcost.DisplayFormat.FormatString = "n2"
        Me.RpTotalsetcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalsetcost.EditFormat.FormatString = "n2"
        Me.RpTotalsetcost.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalsetcost.Mask.EditMask = "n2"
        Me.RpTotalsetcost.Name = "RpTotalsetcost"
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
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl
        Me.GridView1.Name = "GridView1"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(398, 169)
        Me.TxtComments.MaxLength = 255
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(590, 20)
        Me.TxtComments.TabIndex = 20
        '
        'LbComments
        '
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(332, 172)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(60, 13)
        Me.LbComments.TabIndex = 80
        Me.LbComments.Text = "หมายเหตุ"
        Me.LbComments.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.TabControlFHD.TabIndex = 400
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.TxtEndday)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.TxtBeginday)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekset)
        Me.TabPage4.Controls.Add(Me.TxtSeekset)
        Me.TabPage4.Controls.Add(Me.GridControlSeekset)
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
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.Location = New System.Drawing.Point(153, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "ถึง"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 119
        Me.Label4.Text = "วันที่"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        'BtnSeekset
        '
        Me.BtnSeekset.Image = CType(resources.GetObject("BtnSeekset.Image"), System.Drawing.Image)
        Me.BtnSeekset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekset.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekset.Name = "BtnSeekset"
        Me.BtnSeekset.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekset.TabIndex = 116
        Me.BtnSeekset.Text = "ค้น (F7)"
        Me.BtnSeekset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekset.UseVisualStyleBackColor = True
        '
        'TxtSeekset
        '
        Me.TxtSeekset.Location = New System.Drawing.Point(370, 13)
        Me.TxtSeekset.MaxLength = 200
        Me.TxtSeekset.Name = "TxtSeekset"
        Me.TxtSeekset.Size = New System.Drawing.Size(237, 20)
        Me.TxtSeekset.TabIndex = 115
        '
        'GridControlSeekset
        '
        Me.GridControlSeekset.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekset.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekset.MainView = Me.GridViewSeekset
        Me.GridControlSeekset.Name = "GridControlSeekset"
        Me.GridControlSeekset.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpSeekAmount})
        Me.GridControlSeekset.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekset.TabIndex = 114
        Me.GridControlSeekset.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekset})
        '
        'GridViewSeekset
        '
        Me.GridViewSeekset.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekset.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekset.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekset.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekset.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekset.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekset.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekset.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekset.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekset.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekset.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekset.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekset.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekset.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekset.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekset.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekset.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekset.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekset.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekset.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekset.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekset.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekset.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekset.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekset.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekset.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekset.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekset.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekset.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekset.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekset.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekset.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekset.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekset.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekset.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekset.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekset.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekset.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekset.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekset.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekset.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekset.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekset.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekset.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekset.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekset.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekset.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekset.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekset.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekset.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekset.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekset.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekset.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekset.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekset.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekset.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekset.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekset.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekset.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekset.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekset.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekset.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Days, Me.Docno, Me.Setcode, Me.Setdes, Me.Totalsetcost})
        Me.GridViewSeekset.GridControl = Me.GridControlSeekset
        Me.GridViewSeekset.Name = "GridViewSeekset"
        Me.GridViewSeekset.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekset.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekset.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekset.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekset.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekset.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekset.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekset.OptionsView.ShowIndicator = False
        Me.GridViewSeekset.PaintStyleName = "Office2003"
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
        Me.Days.Width = 122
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
        Me.Docno.Width = 133
        '
        'Setcode
        '
        Me.Setcode.Caption = "รหัสสินค้า"
        Me.Setcode.FieldName = "Setcode"
        Me.Setcode.Name = "Setcode"
        Me.Setcode.OptionsColumn.AllowEdit = False
        Me.Setcode.OptionsColumn.AllowFocus = False
        Me.Setcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Setcode.OptionsFilter.AllowAutoFilter = False
        Me.Setcode.OptionsFilter.AllowFilter = False
        Me.Setcode.Visible = True
        Me.Setcode.VisibleIndex = 2
        Me.Setcode.Width = 114
        '
        'Setdes
        '
        Me.Setdes.Caption = "รายละเอียด"
        Me.Setdes.FieldName = "Setdes"
        Me.Setdes.Name = "Setdes"
        Me.Setdes.OptionsColumn.AllowEdit = False
        Me.Setdes.OptionsColumn.AllowFocus = False
        Me.Setdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Setdes.OptionsFilter.AllowAutoFilter = False
        Me.Setdes.OptionsFilter.AllowFilter = False
        Me.Setdes.Visible = True
        Me.Setdes.VisibleIndex = 3
        Me.Setdes.Width = 254
        '
        'Totalsetcost
        '
        Me.Totalsetcost.Caption = "รวมทุน"
        Me.Totalsetcost.ColumnEdit = Me.RpSeekAmount
        Me.Totalsetcost.DisplayFormat.FormatString = "n2"
        Me.Totalsetcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalsetcost.FieldName = "Totalsetcost"
        Me.Totalsetcost.Name = "Totalsetcost"
        Me.Totalsetcost.OptionsColumn.AllowEdit = False
        Me.Totalsetcost.OptionsColumn.AllowFocus = False
        Me.Totalsetcost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalsetcost.OptionsFilter.AllowAutoFilter = False
        Me.Totalsetcost.OptionsFilter.AllowFilter = False
        Me.Totalsetcost.Visible = True
        Me.Totalsetcost.VisibleIndex = 4
        Me.Totalsetcost.Width = 90
        '
        'RpSeekAmount
        '
        Me.RpSeekAmount.AutoHeight = False
        Me.RpSeekAmount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpSeekAmount.Name = "RpSeekAmount"
        '
        'Frm_set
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
        Me.Name = "Frm_set"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการจัดชุดสินค้า"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtSetcut.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalsetcost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSetcost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSetquan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSetinputquan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSetitem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpStcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpUscount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpLocationcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalsetcost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlSeekset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSeekAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
