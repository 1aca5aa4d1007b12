Partial Class Frm_apdeposit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_apdeposit))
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
        Me.BtnAddMoney = New System.Windows.Forms.Button()
        Me.LbTotaldeposit = New System.Windows.Forms.Label()
        Me.TxtTotaldeposit = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtApfax = New System.Windows.Forms.TextBox()
        Me.TxtAptel = New System.Windows.Forms.TextBox()
        Me.LbApfax = New System.Windows.Forms.Label()
        Me.LbAptel = New System.Windows.Forms.Label()
        Me.LbTimes = New System.Windows.Forms.Label()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.TxtTimes = New System.Windows.Forms.MaskedTextBox()
        Me.TxtApcode = New System.Windows.Forms.TextBox()
        Me.LbApcode = New System.Windows.Forms.Label()
        Me.BtnSeekApcode = New System.Windows.Forms.Button()
        Me.TxtApemail = New System.Windows.Forms.TextBox()
        Me.TxtAptitle = New System.Windows.Forms.TextBox()
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.TxtApname = New System.Windows.Forms.TextBox()
        Me.TxtApaddr1 = New System.Windows.Forms.TextBox()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.TxtApaddr2 = New System.Windows.Forms.TextBox()
        Me.LbApemail = New System.Windows.Forms.Label()
        Me.LbAptitle = New System.Windows.Forms.Label()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.LbDocno = New System.Windows.Forms.Label()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.LbApname = New System.Windows.Forms.Label()
        Me.LbApaddr = New System.Windows.Forms.Label()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Part = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Deposit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpDeposit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.LbEndday = New System.Windows.Forms.Label()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.LbBeginday = New System.Windows.Forms.Label()
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekardeposit = New System.Windows.Forms.Button()
        Me.TxtSeekapdeposit = New System.Windows.Forms.TextBox()
        Me.GridControlSeekapdeposit = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekapdeposit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Days = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Docno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totaldeposit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpSeekAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabApdepositcode.SuspendLayout()
        CType(Me.TxtTotaldeposit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDeposit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlSeekapdeposit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekapdeposit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSeekAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'ToolStrip
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripDel, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1739, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
        'ToolStripSave
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
        'ToolStripDel
        Me.ToolStripDel.Image = CType(resources.GetObject("ToolStripDel.Image"), System.Drawing.Image)
        Me.ToolStripDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDel.Name = "ToolStripDel"
        Me.ToolStripDel.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripDel.Text = "ลบ (F3)  "
        Me.ToolStripDel.ToolTipText = "ลบข้อมูล"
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
        'ToolStripPrint
        Me.ToolStripPrint.Image = CType(resources.GetObject("ToolStripPrint.Image"), System.Drawing.Image)
        Me.ToolStripPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripPrint.Name = "ToolStripPrint"
        Me.ToolStripPrint.Size = New System.Drawing.Size(84, 28)
        Me.ToolStripPrint.Text = "พิมพ์ (F5) "
        Me.ToolStripPrint.ToolTipText = "พิมพ์ข้อมูล"
        'ToolStripDesign
        Me.ToolStripDesign.Image = CType(resources.GetObject("ToolStripDesign.Image"), System.Drawing.Image)
        Me.ToolStripDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDesign.Name = "ToolStripDesign"
        Me.ToolStripDesign.Size = New System.Drawing.Size(97, 28)
        Me.ToolStripDesign.Text = "ออกแบบ (F6)"
        Me.ToolStripDesign.ToolTipText = "ออกแบบรายงาน"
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
        Me.TabApdepositcode.Controls.Add(Me.BtnAddMoney)
        Me.TabApdepositcode.Controls.Add(Me.LbTotaldeposit)
        Me.TabApdepositcode.Controls.Add(Me.TxtTotaldeposit)
        Me.TabApdepositcode.Controls.Add(Me.TxtApfax)
        Me.TabApdepositcode.Controls.Add(Me.TxtAptel)
        Me.TabApdepositcode.Controls.Add(Me.LbApfax)
        Me.TabApdepositcode.Controls.Add(Me.LbAptel)
        Me.TabApdepositcode.Controls.Add(Me.LbTimes)
        Me.TabApdepositcode.Controls.Add(Me.LbDays)
        Me.TabApdepositcode.Controls.Add(Me.TxtDays)
        Me.TabApdepositcode.Controls.Add(Me.TxtTimes)
        Me.TabApdepositcode.Controls.Add(Me.TxtApcode)
        Me.TabApdepositcode.Controls.Add(Me.LbApcode)
        Me.TabApdepositcode.Controls.Add(Me.BtnSeekApcode)
        Me.TabApdepositcode.Controls.Add(Me.TxtApemail)
        Me.TabApdepositcode.Controls.Add(Me.TxtAptitle)
        Me.TabApdepositcode.Controls.Add(Me.TxtDocno)
        Me.TabApdepositcode.Controls.Add(Me.TxtApname)
        Me.TabApdepositcode.Controls.Add(Me.TxtApaddr1)
        Me.TabApdepositcode.Controls.Add(Me.TxtComments)
        Me.TabApdepositcode.Controls.Add(Me.TxtApaddr2)
        Me.TabApdepositcode.Controls.Add(Me.LbApemail)
        Me.TabApdepositcode.Controls.Add(Me.LbAptitle)
        Me.TabApdepositcode.Controls.Add(Me.BtnRemoveItem)
        Me.TabApdepositcode.Controls.Add(Me.LbDocno)
        Me.TabApdepositcode.Controls.Add(Me.BtnAddItem)
        Me.TabApdepositcode.Controls.Add(Me.BtnSeek)
        Me.TabApdepositcode.Controls.Add(Me.BtnRundoc)
        Me.TabApdepositcode.Controls.Add(Me.LbApname)
        Me.TabApdepositcode.Controls.Add(Me.LbApaddr)
        Me.TabApdepositcode.Controls.Add(Me.GridControl)
        Me.TabApdepositcode.Controls.Add(Me.LbComments)
        Me.TabApdepositcode.ImageIndex = 0
        Me.TabApdepositcode.Location = New System.Drawing.Point(4, 23)
        Me.TabApdepositcode.Name = "TabApdepositcode"
        Me.TabApdepositcode.Padding = New System.Windows.Forms.Padding(3)
        Me.TabApdepositcode.Size = New System.Drawing.Size(996, 783)
        Me.TabApdepositcode.TabIndex = 0
        Me.TabApdepositcode.Text = "ข้อมูลการจ่ายเงินมัดจำ"
        'BtnAddMoney
        Me.BtnAddMoney.Image = CType(resources.GetObject("BtnAddMoney.Image"), System.Drawing.Image)
        Me.BtnAddMoney.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAddMoney.Location = New System.Drawing.Point(873, 36)
        Me.BtnAddMoney.Name = "BtnAddMoney"
        Me.BtnAddMoney.Size = New System.Drawing.Size(111, 52)
        Me.BtnAddMoney.TabIndex = 163
        Me.BtnAddMoney.TabStop = False
        Me.BtnAddMoney.Text = "การชำระเงิน"
        Me.BtnAddMoney.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAddMoney.UseVisualStyleBackColor = True
        'LbTotaldeposit
        Me.LbTotaldeposit.AutoSize = True
        Me.LbTotaldeposit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaldeposit.Location = New System.Drawing.Point(789, 755)
        Me.LbTotaldeposit.Name = "LbTotaldeposit"
        Me.LbTotaldeposit.Size = New System.Drawing.Size(44, 13)
        Me.LbTotaldeposit.TabIndex = 132
        Me.LbTotaldeposit.Text = "รวมเงิน"
        'TxtTotaldeposit
        Me.TxtTotaldeposit.Location = New System.Drawing.Point(852, 752)
        Me.TxtTotaldeposit.Name = "TxtTotaldeposit"
        Me.TxtTotaldeposit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtTotaldeposit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.TxtTotaldeposit.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaldeposit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaldeposit.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaldeposit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaldeposit.Properties.Mask.EditMask = "n2"
        Me.TxtTotaldeposit.Size = New System.Drawing.Size(132, 20)
        Me.TxtTotaldeposit.TabIndex = 131
        'TxtApfax
        Me.TxtApfax.Location = New System.Drawing.Point(440, 120)
        Me.TxtApfax.MaxLength = 100
        Me.TxtApfax.Name = "TxtApfax"
        Me.TxtApfax.Size = New System.Drawing.Size(157, 20)
        Me.TxtApfax.TabIndex = 9
        'TxtAptel
        Me.TxtAptel.Location = New System.Drawing.Point(93, 120)
        Me.TxtAptel.MaxLength = 100
        Me.TxtAptel.Name = "TxtAptel"
        Me.TxtAptel.Size = New System.Drawing.Size(208, 20)
        Me.TxtAptel.TabIndex = 8
        'LbApfax
        Me.LbApfax.AutoSize = True
        Me.LbApfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApfax.Location = New System.Drawing.Point(397, 123)
        Me.LbApfax.Name = "LbApfax"
        Me.LbApfax.Size = New System.Drawing.Size(37, 13)
        Me.LbApfax.TabIndex = 128
        Me.LbApfax.Text = "แฟกซ์"
        'LbAptel
        Me.LbAptel.AutoSize = True
        Me.LbAptel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAptel.Location = New System.Drawing.Point(12, 123)
        Me.LbAptel.Name = "LbAptel"
        Me.LbAptel.Size = New System.Drawing.Size(48, 13)
        Me.LbAptel.TabIndex = 127
        Me.LbAptel.Text = "โทรศัพท์"
        'LbTimes
        Me.LbTimes.AutoSize = True
        Me.LbTimes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTimes.Location = New System.Drawing.Point(615, 19)
        Me.LbTimes.Name = "LbTimes"
        Me.LbTimes.Size = New System.Drawing.Size(29, 13)
        Me.LbTimes.TabIndex = 126
        Me.LbTimes.Text = "เวลา"
        'LbDays
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(397, 19)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(28, 13)
        Me.LbDays.TabIndex = 125
        Me.LbDays.Text = "วันที่"
        'TxtDays
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(440, 16)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(157, 20)
        Me.TxtDays.TabIndex = 1
        'TxtTimes
        Me.TxtTimes.Location = New System.Drawing.Point(657, 16)
        Me.TxtTimes.Mask = "00:00:00"
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Size = New System.Drawing.Size(86, 20)
        Me.TxtTimes.TabIndex = 2
        Me.TxtTimes.ValidatingType = GetType(Date)
        'TxtApcode
        Me.TxtApcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtApcode.Location = New System.Drawing.Point(93, 42)
        Me.TxtApcode.MaxLength = 30
        Me.TxtApcode.Name = "TxtApcode"
        Me.TxtApcode.Size = New System.Drawing.Size(208, 20)
        Me.TxtApcode.TabIndex = 3
        'LbApcode
        Me.LbApcode.AutoSize = True
        Me.LbApcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcode.Location = New System.Drawing.Point(12, 45)
        Me.LbApcode.Name = "LbApcode"
        Me.LbApcode.Size = New System.Drawing.Size(71, 13)
        Me.LbApcode.TabIndex = 122
        Me.LbApcode.Text = "รหัสผู้จำหน่าย"
        'BtnSeekApcode
        Me.BtnSeekApcode.Image = CType(resources.GetObject("BtnSeekApcode.Image"), System.Drawing.Image)
        Me.BtnSeekApcode.Location = New System.Drawing.Point(307, 40)
        Me.BtnSeekApcode.Name = "BtnSeekApcode"
        Me.BtnSeekApcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekApcode.TabIndex = 121
        Me.BtnSeekApcode.TabStop = False
        Me.BtnSeekApcode.UseVisualStyleBackColor = True
        'TxtApemail
        Me.TxtApemail.Location = New System.Drawing.Point(657, 120)
        Me.TxtApemail.MaxLength = 150
        Me.TxtApemail.Name = "TxtApemail"
        Me.TxtApemail.Size = New System.Drawing.Size(327, 20)
        Me.TxtApemail.TabIndex = 10
        'TxtAptitle
        Me.TxtAptitle.Location = New System.Drawing.Point(93, 68)
        Me.TxtAptitle.MaxLength = 50
        Me.TxtAptitle.Name = "TxtAptitle"
        Me.TxtAptitle.Size = New System.Drawing.Size(208, 20)
        Me.TxtAptitle.TabIndex = 4
        'TxtDocno
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.Location = New System.Drawing.Point(93, 16)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(208, 20)
        Me.TxtDocno.TabIndex = 0
        'TxtApname
        Me.TxtApname.Location = New System.Drawing.Point(440, 68)
        Me.TxtApname.MaxLength = 150
        Me.TxtApname.Name = "TxtApname"
        Me.TxtApname.Size = New System.Drawing.Size(427, 20)
        Me.TxtApname.TabIndex = 5
        'TxtApaddr1
        Me.TxtApaddr1.Location = New System.Drawing.Point(93, 94)
        Me.TxtApaddr1.MaxLength = 100
        Me.TxtApaddr1.Name = "TxtApaddr1"
        Me.TxtApaddr1.Size = New System.Drawing.Size(341, 20)
        Me.TxtApaddr1.TabIndex = 6
        'TxtComments
        Me.TxtComments.Location = New System.Drawing.Point(93, 146)
        Me.TxtComments.MaxLength = 255
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(774, 20)
        Me.TxtComments.TabIndex = 11
        'TxtApaddr2
        Me.TxtApaddr2.Location = New System.Drawing.Point(440, 94)
        Me.TxtApaddr2.MaxLength = 100
        Me.TxtApaddr2.Name = "TxtApaddr2"
        Me.TxtApaddr2.Size = New System.Drawing.Size(544, 20)
        Me.TxtApaddr2.TabIndex = 7
        'LbApemail
        Me.LbApemail.AutoSize = True
        Me.LbApemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApemail.Location = New System.Drawing.Point(615, 123)
        Me.LbApemail.Name = "LbApemail"
        Me.LbApemail.Size = New System.Drawing.Size(36, 13)
        Me.LbApemail.TabIndex = 101
        Me.LbApemail.Text = "E-Mail"
        'LbAptitle
        Me.LbAptitle.AutoSize = True
        Me.LbAptitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAptitle.Location = New System.Drawing.Point(12, 71)
        Me.LbAptitle.Name = "LbAptitle"
        Me.LbAptitle.Size = New System.Drawing.Size(65, 13)
        Me.LbAptitle.TabIndex = 90
        Me.LbAptitle.Text = "คำนำหน้าชื่อ"
        'BtnRemoveItem
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 749)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 88
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        'LbDocno
        Me.LbDocno.AutoSize = True
        Me.LbDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocno.Location = New System.Drawing.Point(12, 19)
        Me.LbDocno.Name = "LbDocno"
        Me.LbDocno.Size = New System.Drawing.Size(66, 13)
        Me.LbDocno.TabIndex = 69
        Me.LbDocno.Text = "เลขที่เอกสาร"
        'BtnAddItem
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(10, 749)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 87
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        'BtnSeek
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(340, 13)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 3
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        'BtnRundoc
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(307, 13)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 2
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        'LbApname
        Me.LbApname.AutoSize = True
        Me.LbApname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApname.Location = New System.Drawing.Point(397, 71)
        Me.LbApname.Name = "LbApname"
        Me.LbApname.Size = New System.Drawing.Size(20, 13)
        Me.LbApname.TabIndex = 73
        Me.LbApname.Text = "ชื่อ"
        'LbApaddr
        Me.LbApaddr.AutoSize = True
        Me.LbApaddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApaddr.Location = New System.Drawing.Point(12, 97)
        Me.LbApaddr.Name = "LbApaddr"
        Me.LbApaddr.Size = New System.Drawing.Size(74, 13)
        Me.LbApaddr.TabIndex = 75
        Me.LbApaddr.Text = "ที่อยู่ที่ติดต่อได้"
        'GridControl
        Me.GridControl.Location = New System.Drawing.Point(12, 172)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.RpDeposit})
        Me.GridControl.Size = New System.Drawing.Size(972, 571)
        Me.GridControl.TabIndex = 12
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Part, Me.Deposit})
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
        Me.Item.OptionsColumn.AllowFocus = False
        Me.Item.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Item.OptionsFilter.AllowAutoFilter = False
        Me.Item.OptionsFilter.AllowFilter = False
        Me.Item.Width = 40
        'Part
        Me.Part.Caption = "รายการ"
        Me.Part.FieldName = "Part"
        Me.Part.Name = "Part"
        Me.Part.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Part.OptionsFilter.AllowAutoFilter = False
        Me.Part.OptionsFilter.AllowFilter = False
        Me.Part.Visible = True
        Me.Part.VisibleIndex = 0
        Me.Part.Width = 549
        'Deposit
        Me.Deposit.Caption = "จำนวนเงิน"
        Me.Deposit.ColumnEdit = Me.RpDeposit
        Me.Deposit.DisplayFormat.FormatString = "n2"
        Me.Deposit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Deposit.FieldName = "Deposit"
        Me.Deposit.Name = "Deposit"
        Me.Deposit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Deposit.OptionsFilter.AllowAutoFilter = False
        Me.Deposit.OptionsFilter.AllowFilter = False
        Me.Deposit.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Deposit.Visible = True
        Me.Deposit.VisibleIndex = 1
        Me.Deposit.Width = 247
        'RpDeposit
        Me.RpDeposit.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpDeposit.AutoHeight = False
        Me.RpDeposit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.RpDeposit.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpDeposit.DisplayFormat.FormatString = "n2"
        Me.RpDeposit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpDeposit.EditFormat.FormatString = "n2"
        Me.RpDeposit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpDeposit.Mask.EditMask = "n2"
        Me.RpDeposit.Name = "RpDeposit"
        'RepositoryItemComboBox1
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        'GridView3
        Me.GridView3.GridControl = Me.GridControl
        Me.GridView3.Name = "GridView3"
        'LbComments
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(12, 149)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 80
        Me.LbComments.Text = "หมายเหตุ"
        'TabControl
        Me.TabControl.Controls.Add(Me.TabApdepositcode)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 810)
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        'ImageList
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "view.png")
        'TabControlFHD
        Me.TabControlFHD.Controls.Add(Me.TabPage4)
        Me.TabControlFHD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlFHD.ImageList = Me.ImageList
        Me.TabControlFHD.Location = New System.Drawing.Point(1004, 31)
        Me.TabControlFHD.Name = "TabControlFHD"
        Me.TabControlFHD.SelectedIndex = 0
        Me.TabControlFHD.Size = New System.Drawing.Size(735, 810)
        Me.TabControlFHD.TabIndex = 11
        Me.TabControlFHD.TabStop = False
        'TabPage4
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbEndday)
        Me.TabPage4.Controls.Add(Me.TxtEndday)
        Me.TabPage4.Controls.Add(Me.LbBeginday)
        Me.TabPage4.Controls.Add(Me.TxtBeginday)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekardeposit)
        Me.TabPage4.Controls.Add(Me.TxtSeekapdeposit)
        Me.TabPage4.Controls.Add(Me.GridControlSeekapdeposit)
        Me.TabPage4.ImageIndex = 1
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(727, 783)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "ค้นหาข้อมูล"
        'BtnCleartext
        Me.BtnCleartext.Image = CType(resources.GetObject("BtnCleartext.Image"), System.Drawing.Image)
        Me.BtnCleartext.Location = New System.Drawing.Point(613, 11)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 122
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
        'LbEndday
        Me.LbEndday.AutoSize = True
        Me.LbEndday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndday.Location = New System.Drawing.Point(153, 16)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(19, 13)
        Me.LbEndday.TabIndex = 121
        Me.LbEndday.Text = "ถึง"
        Me.LbEndday.TextAlign = System.Drawing.ContentAlignment.TopRight
        'TxtEndday
        Me.TxtEndday.EditValue = Nothing
        Me.TxtEndday.Location = New System.Drawing.Point(187, 13)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtEndday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.TxtEndday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtEndday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtEndday.Size = New System.Drawing.Size(110, 20)
        Me.TxtEndday.TabIndex = 120
        'LbBeginday
        Me.LbBeginday.AutoSize = True
        Me.LbBeginday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginday.Location = New System.Drawing.Point(3, 16)
        Me.LbBeginday.Name = "LbBeginday"
        Me.LbBeginday.Size = New System.Drawing.Size(28, 13)
        Me.LbBeginday.TabIndex = 119
        Me.LbBeginday.Text = "วันที่"
        Me.LbBeginday.TextAlign = System.Drawing.ContentAlignment.TopRight
        'TxtBeginday
        Me.TxtBeginday.EditValue = Nothing
        Me.TxtBeginday.Location = New System.Drawing.Point(37, 13)
        Me.TxtBeginday.Name = "TxtBeginday"
        Me.TxtBeginday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtBeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.TxtBeginday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtBeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtBeginday.Size = New System.Drawing.Size(110, 20)
        Me.TxtBeginday.TabIndex = 118
        'LbSeektopic
        Me.LbSeektopic.AutoSize = True
        Me.LbSeektopic.Location = New System.Drawing.Point(303, 16)
        Me.LbSeektopic.Name = "LbSeektopic"
        Me.LbSeektopic.Size = New System.Drawing.Size(61, 13)
        Me.LbSeektopic.TabIndex = 117
        Me.LbSeektopic.Text = "รายละเอียด"
        'BtnSeekardeposit
        Me.BtnSeekardeposit.Image = CType(resources.GetObject("BtnSeekardeposit.Image"), System.Drawing.Image)
        Me.BtnSeekardeposit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekardeposit.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekardeposit.Name = "BtnSeekardeposit"
        Me.BtnSeekardeposit.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekardeposit.TabIndex = 116
        Me.BtnSeekardeposit.Text = "ค้น (F7)"
        Me.BtnSeekardeposit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekardeposit.UseVisualStyleBackColor = True
        'TxtSeekapdeposit
        Me.TxtSeekapdeposit.Location = New System.Drawing.Point(370, 13)
        Me.TxtSeekapdeposit.MaxLength = 200
        Me.TxtSeekapdeposit.Name = "TxtSeekapdeposit"
        Me.TxtSeekapdeposit.Size = New System.Drawing.Size(237, 20)
        Me.TxtSeekapdeposit.TabIndex = 115
        'GridControlSeekapdeposit
        Me.GridControlSeekapdeposit.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekapdeposit.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekapdeposit.MainView = Me.GridViewSeekapdeposit
        Me.GridControlSeekapdeposit.Name = "GridControlSeekapdeposit"
        Me.GridControlSeekapdeposit.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpSeekAmount})
        Me.GridControlSeekapdeposit.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekapdeposit.TabIndex = 114
        Me.GridControlSeekapdeposit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekapdeposit})
        'GridViewSeekapdeposit
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekapdeposit.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekapdeposit.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekapdeposit.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekapdeposit.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekapdeposit.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekapdeposit.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekapdeposit.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekapdeposit.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekapdeposit.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekapdeposit.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekapdeposit.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekapdeposit.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekapdeposit.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekapdeposit.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekapdeposit.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekapdeposit.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekapdeposit.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekapdeposit.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekapdeposit.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekapdeposit.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekapdeposit.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekapdeposit.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekapdeposit.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekapdeposit.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekapdeposit.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Days, Me.Docno, Me.Apname, Me.Totaldeposit})
        Me.GridViewSeekapdeposit.GridControl = Me.GridControlSeekapdeposit
        Me.GridViewSeekapdeposit.Name = "GridViewSeekapdeposit"
        Me.GridViewSeekapdeposit.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekapdeposit.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekapdeposit.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekapdeposit.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekapdeposit.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekapdeposit.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekapdeposit.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekapdeposit.OptionsView.ShowIndicator = False
        Me.GridViewSeekapdeposit.PaintStyleName = "Office2003"
        'Days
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
        'Docno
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
        'Apname
        Me.Apname.Caption = "ชื่อ - นามสกุล"
        Me.Apname.FieldName = "Apname"
        Me.Apname.Name = "Apname"
        Me.Apname.OptionsColumn.AllowEdit = False
        Me.Apname.OptionsColumn.AllowFocus = False
        Me.Apname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Apname.OptionsFilter.AllowAutoFilter = False
        Me.Apname.OptionsFilter.AllowFilter = False
        Me.Apname.Visible = True
        Me.Apname.VisibleIndex = 2
        Me.Apname.Width = 329
        'Totaldeposit
        Me.Totaldeposit.Caption = "รวมเงิน"
        Me.Totaldeposit.ColumnEdit = Me.RpSeekAmount
        Me.Totaldeposit.DisplayFormat.FormatString = "n2"
        Me.Totaldeposit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totaldeposit.FieldName = "Totaldeposit"
        Me.Totaldeposit.Name = "Totaldeposit"
        Me.Totaldeposit.OptionsColumn.AllowEdit = False
        Me.Totaldeposit.OptionsColumn.AllowFocus = False
        Me.Totaldeposit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totaldeposit.OptionsFilter.AllowAutoFilter = False
        Me.Totaldeposit.OptionsFilter.AllowFilter = False
        Me.Totaldeposit.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Totalremain", "n2")})
        Me.Totaldeposit.Visible = True
        Me.Totaldeposit.VisibleIndex = 3
        Me.Totaldeposit.Width = 116
        'RpSeekAmount
        Me.RpSeekAmount.AutoHeight = False
        Me.RpSeekAmount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.RpSeekAmount.Name = "RpSeekAmount"
        'Frm_apdeposit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1739, 841)
        Me.Controls.Add(Me.TabControlFHD)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_apdeposit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการจ่ายเงินมัดจำ"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabApdepositcode.ResumeLayout(False)
        Me.TabApdepositcode.PerformLayout()
        CType(Me.TxtTotaldeposit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDeposit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlSeekapdeposit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekapdeposit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSeekAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
