Partial Class Frm_docno
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_docno))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbArcode = New System.Windows.Forms.Label
        Me.LbApdeposit = New System.Windows.Forms.Label
        Me.LbProcode = New System.Windows.Forms.Label
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TxtHoldtaxdocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtHoldtaxdocref = New System.Windows.Forms.TextBox
        Me.LbHoldtax = New System.Windows.Forms.Label
        Me.LbUsercode = New System.Windows.Forms.Label
        Me.TxtUsercoderun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtUsercoderef = New System.Windows.Forms.TextBox
        Me.LbTaxslip = New System.Windows.Forms.Label
        Me.TxtTaxslipdocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtTaxslipdocref = New System.Windows.Forms.TextBox
        Me.TxtArinvoicedocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtArinvoicedocref = New System.Windows.Forms.TextBox
        Me.LbArinvoice = New System.Windows.Forms.Label
        Me.TxtSetdocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtSetdocref = New System.Windows.Forms.TextBox
        Me.LbSet = New System.Windows.Forms.Label
        Me.LbApadd = New System.Windows.Forms.Label
        Me.LbAradd = New System.Windows.Forms.Label
        Me.TxtApadddocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtApadddocref = New System.Windows.Forms.TextBox
        Me.TxtAradddocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtAradddocref = New System.Windows.Forms.TextBox
        Me.LbApreduce = New System.Windows.Forms.Label
        Me.LbArreduce = New System.Windows.Forms.Label
        Me.LbAppay = New System.Windows.Forms.Label
        Me.LbArpay = New System.Windows.Forms.Label
        Me.TxtApreducedocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtApreducedocref = New System.Windows.Forms.TextBox
        Me.TxtArreducedocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtArreducedocref = New System.Windows.Forms.TextBox
        Me.TxtAppaydocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtAppaydocref = New System.Windows.Forms.TextBox
        Me.TxtArpaydocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtArpaydocref = New System.Windows.Forms.TextBox
        Me.LbOpen = New System.Windows.Forms.Label
        Me.LbTransfer = New System.Windows.Forms.Label
        Me.TxtTransferdocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtTransferdocref = New System.Windows.Forms.TextBox
        Me.TxtOpendocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtOpendocref = New System.Windows.Forms.TextBox
        Me.TxtRecvotherdocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtRecvotherdocref = New System.Windows.Forms.TextBox
        Me.LbRecvother = New System.Windows.Forms.Label
        Me.LbTax = New System.Windows.Forms.Label
        Me.TxtTaxdocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtTaxdocref = New System.Windows.Forms.TextBox
        Me.TxtTempdocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtTempdocref = New System.Windows.Forms.TextBox
        Me.TxtSaledocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtSaledocref = New System.Windows.Forms.TextBox
        Me.TxtPresaledocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtPresaledocref = New System.Windows.Forms.TextBox
        Me.TxtRecvdocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtRecvdocref = New System.Windows.Forms.TextBox
        Me.TxtPodocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtPodocref = New System.Windows.Forms.TextBox
        Me.TxtArdepositdocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtArdepositdocref = New System.Windows.Forms.TextBox
        Me.TxtApdepositdocrun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtApdepositdocref = New System.Windows.Forms.TextBox
        Me.TxtProcoderun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtProcoderef = New System.Windows.Forms.TextBox
        Me.TxtPersoncoderun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtPersoncoderef = New System.Windows.Forms.TextBox
        Me.TxtStcoderun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtStcoderef = New System.Windows.Forms.TextBox
        Me.TxtApcoderun = New DevExpress.XtraEditors.CalcEdit
        Me.TxtApcoderef = New System.Windows.Forms.TextBox
        Me.TxtArcoderun = New DevExpress.XtraEditors.CalcEdit
        Me.LbTemp = New System.Windows.Forms.Label
        Me.LbSale = New System.Windows.Forms.Label
        Me.LbApcode = New System.Windows.Forms.Label
        Me.LbArdeposit = New System.Windows.Forms.Label
        Me.LbPo = New System.Windows.Forms.Label
        Me.LbPersoncode = New System.Windows.Forms.Label
        Me.TxtArcoderef = New System.Windows.Forms.TextBox
        Me.LbStcode = New System.Windows.Forms.Label
        Me.LbPresale = New System.Windows.Forms.Label
        Me.LbRecv = New System.Windows.Forms.Label
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtHoldtaxdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtUsercoderun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTaxslipdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtArinvoicedocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSetdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtApadddocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAradddocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtApreducedocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtArreducedocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAppaydocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtArpaydocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTransferdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtOpendocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRecvotherdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTaxdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTempdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSaledocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPresaledocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRecvdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPodocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtArdepositdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtApdepositdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtProcoderun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPersoncoderun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtStcoderun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtApcoderun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtArcoderun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripExit})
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
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.Location = New System.Drawing.Point(21, 24)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(75, 13)
        Me.LbArcode.TabIndex = 69
        Me.LbArcode.Text = "เลขที่รหัสลูกค้า"
        '
        'LbApdeposit
        '
        Me.LbApdeposit.AutoSize = True
        Me.LbApdeposit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApdeposit.Location = New System.Drawing.Point(21, 180)
        Me.LbApdeposit.Name = "LbApdeposit"
        Me.LbApdeposit.Size = New System.Drawing.Size(105, 13)
        Me.LbApdeposit.TabIndex = 71
        Me.LbApdeposit.Text = "เลขที่ใบจ่ายเงินมัดจำ"
        '
        'LbProcode
        '
        Me.LbProcode.AutoSize = True
        Me.LbProcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProcode.Location = New System.Drawing.Point(21, 154)
        Me.LbProcode.Name = "LbProcode"
        Me.LbProcode.Size = New System.Drawing.Size(95, 13)
        Me.LbProcode.TabIndex = 80
        Me.LbProcode.Text = "เลขที่รหัสโปรโมชั่น"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1739, 810)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.TxtHoldtaxdocrun)
        Me.TabPage1.Controls.Add(Me.TxtHoldtaxdocref)
        Me.TabPage1.Controls.Add(Me.LbHoldtax)
        Me.TabPage1.Controls.Add(Me.LbUsercode)
        Me.TabPage1.Controls.Add(Me.TxtUsercoderun)
        Me.TabPage1.Controls.Add(Me.TxtUsercoderef)
        Me.TabPage1.Controls.Add(Me.LbTaxslip)
        Me.TabPage1.Controls.Add(Me.TxtTaxslipdocrun)
        Me.TabPage1.Controls.Add(Me.TxtTaxslipdocref)
        Me.TabPage1.Controls.Add(Me.TxtArinvoicedocrun)
        Me.TabPage1.Controls.Add(Me.TxtArinvoicedocref)
        Me.TabPage1.Controls.Add(Me.LbArinvoice)
        Me.TabPage1.Controls.Add(Me.TxtSetdocrun)
        Me.TabPage1.Controls.Add(Me.TxtSetdocref)
        Me.TabPage1.Controls.Add(Me.LbSet)
        Me.TabPage1.Controls.Add(Me.LbApadd)
        Me.TabPage1.Controls.Add(Me.LbAradd)
        Me.TabPage1.Controls.Add(Me.TxtApadddocrun)
        Me.TabPage1.Controls.Add(Me.TxtApadddocref)
        Me.TabPage1.Controls.Add(Me.TxtAradddocrun)
        Me.TabPage1.Controls.Add(Me.TxtAradddocref)
        Me.TabPage1.Controls.Add(Me.LbApreduce)
        Me.TabPage1.Controls.Add(Me.LbArreduce)
        Me.TabPage1.Controls.Add(Me.LbAppay)
        Me.TabPage1.Controls.Add(Me.LbArpay)
        Me.TabPage1.Controls.Add(Me.TxtApreducedocrun)
        Me.TabPage1.Controls.Add(Me.TxtApreducedocref)
        Me.TabPage1.Controls.Add(Me.TxtArreducedocrun)
        Me.TabPage1.Controls.Add(Me.TxtArreducedocref)
        Me.TabPage1.Controls.Add(Me.TxtAppaydocrun)
        Me.TabPage1.Controls.Add(Me.TxtAppaydocref)
        Me.TabPage1.Controls.Add(Me.TxtArpaydocrun)
        Me.TabPage1.Controls.Add(Me.TxtArpaydocref)
        Me.TabPage1.Controls.Add(Me.LbOpen)
        Me.TabPage1.Controls.Add(Me.LbTransfer)
        Me.TabPage1.Controls.Add(Me.TxtTransferdocrun)
        Me.TabPage1.Controls.Add(Me.TxtTransferdocref)
        Me.TabPage1.Controls.Add(Me.TxtOpendocrun)
        Me.TabPage1.Controls.Add(Me.TxtOpendocref)
        Me.TabPage1.Controls.Add(Me.TxtRecvotherdocrun)
        Me.TabPage1.Controls.Add(Me.TxtRecvotherdocref)
        Me.TabPage1.Controls.Add(Me.LbRecvother)
        Me.TabPage1.Controls.Add(Me.LbTax)
        Me.TabPage1.Controls.Add(Me.TxtTaxdocrun)
        Me.TabPage1.Controls.Add(Me.TxtTaxdocref)
        Me.TabPage1.Controls.Add(Me.TxtTempdocrun)
        Me.TabPage1.Controls.Add(Me.TxtTempdocref)
        Me.TabPage1.Controls.Add(Me.TxtSaledocrun)
        Me.TabPage1.Controls.Add(Me.TxtSaledocref)
        Me.TabPage1.Controls.Add(Me.TxtPresaledocrun)
        Me.TabPage1.Controls.Add(Me.TxtPresaledocref)
        Me.TabPage1.Controls.Add(Me.TxtRecvdocrun)
        Me.TabPage1.Controls.Add(Me.TxtRecvdocref)
        Me.TabPage1.Controls.Add(Me.TxtPodocrun)
        Me.TabPage1.Controls.Add(Me.TxtPodocref)
        Me.TabPage1.Controls.Add(Me.TxtArdepositdocrun)
        Me.TabPage1.Controls.Add(Me.TxtArdepositdocref)
        Me.TabPage1.Controls.Add(Me.TxtApdepositdocrun)
        Me.TabPage1.Controls.Add(Me.TxtApdepositdocref)
        Me.TabPage1.Controls.Add(Me.TxtProcoderun)
        Me.TabPage1.Controls.Add(Me.TxtProcoderef)
        Me.TabPage1.Controls.Add(Me.TxtPersoncoderun)
        Me.TabPage1.Controls.Add(Me.TxtPersoncoderef)
        Me.TabPage1.Controls.Add(Me.TxtStcoderun)
        Me.TabPage1.Controls.Add(Me.TxtStcoderef)
        Me.TabPage1.Controls.Add(Me.TxtApcoderun)
        Me.TabPage1.Controls.Add(Me.TxtApcoderef)
        Me.TabPage1.Controls.Add(Me.TxtArcoderun)
        Me.TabPage1.Controls.Add(Me.LbTemp)
        Me.TabPage1.Controls.Add(Me.LbSale)
        Me.TabPage1.Controls.Add(Me.LbApcode)
        Me.TabPage1.Controls.Add(Me.LbArdeposit)
        Me.TabPage1.Controls.Add(Me.LbPo)
        Me.TabPage1.Controls.Add(Me.LbPersoncode)
        Me.TabPage1.Controls.Add(Me.TxtArcoderef)
        Me.TabPage1.Controls.Add(Me.LbStcode)
        Me.TabPage1.Controls.Add(Me.LbPresale)
        Me.TabPage1.Controls.Add(Me.LbRecv)
        Me.TabPage1.Controls.Add(Me.LbArcode)
        Me.TabPage1.Controls.Add(Me.LbApdeposit)
        Me.TabPage1.Controls.Add(Me.LbProcode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1731, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "รายละเอียดเลขที่เอกสาร"
        '
        'TxtHoldtaxdocrun
        '
        Me.TxtHoldtaxdocrun.Location = New System.Drawing.Point(1098, 307)
        Me.TxtHoldtaxdocrun.Name = "TxtHoldtaxdocrun"
        Me.TxtHoldtaxdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtHoldtaxdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtHoldtaxdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtHoldtaxdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtHoldtaxdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtHoldtaxdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtHoldtaxdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtHoldtaxdocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtHoldtaxdocrun.TabIndex = 321
        '
        'TxtHoldtaxdocref
        '
        Me.TxtHoldtaxdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtHoldtaxdocref.Location = New System.Drawing.Point(902, 307)
        Me.TxtHoldtaxdocref.MaxLength = 20
        Me.TxtHoldtaxdocref.Name = "TxtHoldtaxdocref"
        Me.TxtHoldtaxdocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtHoldtaxdocref.TabIndex = 320
        '
        'LbHoldtax
        '
        Me.LbHoldtax.AutoSize = True
        Me.LbHoldtax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbHoldtax.Location = New System.Drawing.Point(737, 310)
        Me.LbHoldtax.Name = "LbHoldtax"
        Me.LbHoldtax.Size = New System.Drawing.Size(147, 13)
        Me.LbHoldtax.TabIndex = 322
        Me.LbHoldtax.Text = "เลขที่หนังสือรับรองหัก ณ.ที่จ่าย"
        '
        'LbUsercode
        '
        Me.LbUsercode.AutoSize = True
        Me.LbUsercode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUsercode.Location = New System.Drawing.Point(21, 128)
        Me.LbUsercode.Name = "LbUsercode"
        Me.LbUsercode.Size = New System.Drawing.Size(116, 13)
        Me.LbUsercode.TabIndex = 319
        Me.LbUsercode.Text = "เลขที่รหัสผู้ใช้โปรแกรม"
        '
        'TxtUsercoderun
        '
        Me.TxtUsercoderun.Location = New System.Drawing.Point(354, 126)
        Me.TxtUsercoderun.Name = "TxtUsercoderun"
        Me.TxtUsercoderun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtUsercoderun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtUsercoderun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtUsercoderun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtUsercoderun.Properties.EditFormat.FormatString = "n2"
        Me.TxtUsercoderun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtUsercoderun.Properties.Mask.EditMask = "n2"
        Me.TxtUsercoderun.Size = New System.Drawing.Size(190, 20)
        Me.TxtUsercoderun.TabIndex = 9
        '
        'TxtUsercoderef
        '
        Me.TxtUsercoderef.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUsercoderef.Location = New System.Drawing.Point(158, 126)
        Me.TxtUsercoderef.MaxLength = 20
        Me.TxtUsercoderef.Name = "TxtUsercoderef"
        Me.TxtUsercoderef.Size = New System.Drawing.Size(190, 20)
        Me.TxtUsercoderef.TabIndex = 8
        '
        'LbTaxslip
        '
        Me.LbTaxslip.AutoSize = True
        Me.LbTaxslip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxslip.Location = New System.Drawing.Point(21, 389)
        Me.LbTaxslip.Name = "LbTaxslip"
        Me.LbTaxslip.Size = New System.Drawing.Size(126, 13)
        Me.LbTaxslip.TabIndex = 316
        Me.LbTaxslip.Text = "เลขที่ใบกำกับภาษีอย่างย่อ"
        '
        'TxtTaxslipdocrun
        '
        Me.TxtTaxslipdocrun.Location = New System.Drawing.Point(354, 386)
        Me.TxtTaxslipdocrun.Name = "TxtTaxslipdocrun"
        Me.TxtTaxslipdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtTaxslipdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTaxslipdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTaxslipdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxslipdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtTaxslipdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxslipdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtTaxslipdocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtTaxslipdocrun.TabIndex = 29
        '
        'TxtTaxslipdocref
        '
        Me.TxtTaxslipdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTaxslipdocref.Location = New System.Drawing.Point(158, 386)
        Me.TxtTaxslipdocref.MaxLength = 20
        Me.TxtTaxslipdocref.Name = "TxtTaxslipdocref"
        Me.TxtTaxslipdocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtTaxslipdocref.TabIndex = 28
        '
        'TxtArinvoicedocrun
        '
        Me.TxtArinvoicedocrun.Location = New System.Drawing.Point(1098, 282)
        Me.TxtArinvoicedocrun.Name = "TxtArinvoicedocrun"
        Me.TxtArinvoicedocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtArinvoicedocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtArinvoicedocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtArinvoicedocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArinvoicedocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtArinvoicedocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArinvoicedocrun.Properties.Mask.EditMask = "n2"
        Me.TxtArinvoicedocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtArinvoicedocrun.TabIndex = 51
        '
        'TxtArinvoicedocref
        '
        Me.TxtArinvoicedocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArinvoicedocref.Location = New System.Drawing.Point(902, 282)
        Me.TxtArinvoicedocref.MaxLength = 20
        Me.TxtArinvoicedocref.Name = "TxtArinvoicedocref"
        Me.TxtArinvoicedocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtArinvoicedocref.TabIndex = 50
        '
        'LbArinvoice
        '
        Me.LbArinvoice.AutoSize = True
        Me.LbArinvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArinvoice.Location = New System.Drawing.Point(737, 284)
        Me.LbArinvoice.Name = "LbArinvoice"
        Me.LbArinvoice.Size = New System.Drawing.Size(78, 13)
        Me.LbArinvoice.TabIndex = 311
        Me.LbArinvoice.Text = "เลขที่ใบแจ้งหนี้"
        '
        'TxtSetdocrun
        '
        Me.TxtSetdocrun.Location = New System.Drawing.Point(1098, 256)
        Me.TxtSetdocrun.Name = "TxtSetdocrun"
        Me.TxtSetdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtSetdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtSetdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtSetdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtSetdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSetdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtSetdocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtSetdocrun.TabIndex = 49
        '
        'TxtSetdocref
        '
        Me.TxtSetdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSetdocref.Location = New System.Drawing.Point(902, 256)
        Me.TxtSetdocref.MaxLength = 20
        Me.TxtSetdocref.Name = "TxtSetdocref"
        Me.TxtSetdocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtSetdocref.TabIndex = 48
        '
        'LbSet
        '
        Me.LbSet.AutoSize = True
        Me.LbSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSet.Location = New System.Drawing.Point(737, 258)
        Me.LbSet.Name = "LbSet"
        Me.LbSet.Size = New System.Drawing.Size(102, 13)
        Me.LbSet.TabIndex = 308
        Me.LbSet.Text = "เลขที่การจัดชุดสินค้า"
        '
        'LbApadd
        '
        Me.LbApadd.AutoSize = True
        Me.LbApadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApadd.Location = New System.Drawing.Point(737, 153)
        Me.LbApadd.Name = "LbApadd"
        Me.LbApadd.Size = New System.Drawing.Size(128, 13)
        Me.LbApadd.TabIndex = 307
        Me.LbApadd.Text = "เลขที่ใบเพิ่มหนี้จากเจ้าหนี้"
        '
        'LbAradd
        '
        Me.LbAradd.AutoSize = True
        Me.LbAradd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAradd.Location = New System.Drawing.Point(737, 127)
        Me.LbAradd.Name = "LbAradd"
        Me.LbAradd.Size = New System.Drawing.Size(120, 13)
        Me.LbAradd.TabIndex = 306
        Me.LbAradd.Text = "เลขที่ใบเพิ่มหนี้ให้ลูกหนี้"
        '
        'TxtApadddocrun
        '
        Me.TxtApadddocrun.Location = New System.Drawing.Point(1098, 152)
        Me.TxtApadddocrun.Name = "TxtApadddocrun"
        Me.TxtApadddocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtApadddocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtApadddocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtApadddocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApadddocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtApadddocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApadddocrun.Properties.Mask.EditMask = "n2"
        Me.TxtApadddocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtApadddocrun.TabIndex = 41
        '
        'TxtApadddocref
        '
        Me.TxtApadddocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtApadddocref.Location = New System.Drawing.Point(902, 152)
        Me.TxtApadddocref.MaxLength = 20
        Me.TxtApadddocref.Name = "TxtApadddocref"
        Me.TxtApadddocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtApadddocref.TabIndex = 40
        '
        'TxtAradddocrun
        '
        Me.TxtAradddocrun.Location = New System.Drawing.Point(1098, 126)
        Me.TxtAradddocrun.Name = "TxtAradddocrun"
        Me.TxtAradddocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtAradddocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtAradddocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtAradddocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAradddocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtAradddocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAradddocrun.Properties.Mask.EditMask = "n2"
        Me.TxtAradddocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtAradddocrun.TabIndex = 39
        '
        'TxtAradddocref
        '
        Me.TxtAradddocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAradddocref.Location = New System.Drawing.Point(902, 126)
        Me.TxtAradddocref.MaxLength = 20
        Me.TxtAradddocref.Name = "TxtAradddocref"
        Me.TxtAradddocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtAradddocref.TabIndex = 38
        '
        'LbApreduce
        '
        Me.LbApreduce.AutoSize = True
        Me.LbApreduce.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApreduce.Location = New System.Drawing.Point(737, 101)
        Me.LbApreduce.Name = "LbApreduce"
        Me.LbApreduce.Size = New System.Drawing.Size(121, 13)
        Me.LbApreduce.TabIndex = 301
        Me.LbApreduce.Text = "เลขที่ใบลดหนี้จากเจ้าหนี้"
        '
        'LbArreduce
        '
        Me.LbArreduce.AutoSize = True
        Me.LbArreduce.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArreduce.Location = New System.Drawing.Point(737, 75)
        Me.LbArreduce.Name = "LbArreduce"
        Me.LbArreduce.Size = New System.Drawing.Size(113, 13)
        Me.LbArreduce.TabIndex = 300
        Me.LbArreduce.Text = "เลขที่ใบลดหนี้ให้ลูกหนี้"
        '
        'LbAppay
        '
        Me.LbAppay.AutoSize = True
        Me.LbAppay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAppay.Location = New System.Drawing.Point(737, 49)
        Me.LbAppay.Name = "LbAppay"
        Me.LbAppay.Size = New System.Drawing.Size(82, 13)
        Me.LbAppay.TabIndex = 299
        Me.LbAppay.Text = "เลขที่ใบชำระหนี้"
        '
        'LbArpay
        '
        Me.LbArpay.AutoSize = True
        Me.LbArpay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArpay.Location = New System.Drawing.Point(737, 24)
        Me.LbArpay.Name = "LbArpay"
        Me.LbArpay.Size = New System.Drawing.Size(95, 13)
        Me.LbArpay.TabIndex = 298
        Me.LbArpay.Text = "เลขที่ใบรับชำระหนี้"
        '
        'TxtApreducedocrun
        '
        Me.TxtApreducedocrun.Location = New System.Drawing.Point(1098, 100)
        Me.TxtApreducedocrun.Name = "TxtApreducedocrun"
        Me.TxtApreducedocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtApreducedocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtApreducedocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtApreducedocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApreducedocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtApreducedocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApreducedocrun.Properties.Mask.EditMask = "n2"
        Me.TxtApreducedocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtApreducedocrun.TabIndex = 37
        '
        'TxtApreducedocref
        '
        Me.TxtApreducedocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtApreducedocref.Location = New System.Drawing.Point(902, 100)
        Me.TxtApreducedocref.MaxLength = 20
        Me.TxtApreducedocref.Name = "TxtApreducedocref"
        Me.TxtApreducedocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtApreducedocref.TabIndex = 36
        '
        'TxtArreducedocrun
        '
        Me.TxtArreducedocrun.Location = New System.Drawing.Point(1098, 73)
        Me.TxtArreducedocrun.Name = "TxtArreducedocrun"
        Me.TxtArreducedocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtArreducedocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtArreducedocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtArreducedocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArreducedocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtArreducedocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArreducedocrun.Properties.Mask.EditMask = "n2"
        Me.TxtArreducedocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtArreducedocrun.TabIndex = 35
        '
        'TxtArreducedocref
        '
        Me.TxtArreducedocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArreducedocref.Location = New System.Drawing.Point(902, 74)
        Me.TxtArreducedocref.MaxLength = 20
        Me.TxtArreducedocref.Name = "TxtArreducedocref"
        Me.TxtArreducedocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtArreducedocref.TabIndex = 34
        '
        'TxtAppaydocrun
        '
        Me.TxtAppaydocrun.Location = New System.Drawing.Point(1098, 48)
        Me.TxtAppaydocrun.Name = "TxtAppaydocrun"
        Me.TxtAppaydocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtAppaydocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtAppaydocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtAppaydocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAppaydocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtAppaydocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAppaydocrun.Properties.Mask.EditMask = "n2"
        Me.TxtAppaydocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtAppaydocrun.TabIndex = 33
        '
        'TxtAppaydocref
        '
        Me.TxtAppaydocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAppaydocref.Location = New System.Drawing.Point(902, 48)
        Me.TxtAppaydocref.MaxLength = 20
        Me.TxtAppaydocref.Name = "TxtAppaydocref"
        Me.TxtAppaydocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtAppaydocref.TabIndex = 32
        '
        'TxtArpaydocrun
        '
        Me.TxtArpaydocrun.Location = New System.Drawing.Point(1098, 22)
        Me.TxtArpaydocrun.Name = "TxtArpaydocrun"
        Me.TxtArpaydocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtArpaydocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtArpaydocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtArpaydocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArpaydocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtArpaydocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArpaydocrun.Properties.Mask.EditMask = "n2"
        Me.TxtArpaydocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtArpaydocrun.TabIndex = 31
        '
        'TxtArpaydocref
        '
        Me.TxtArpaydocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArpaydocref.Location = New System.Drawing.Point(902, 22)
        Me.TxtArpaydocref.MaxLength = 20
        Me.TxtArpaydocref.Name = "TxtArpaydocref"
        Me.TxtArpaydocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtArpaydocref.TabIndex = 30
        '
        'LbOpen
        '
        Me.LbOpen.AutoSize = True
        Me.LbOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbOpen.Location = New System.Drawing.Point(737, 205)
        Me.LbOpen.Name = "LbOpen"
        Me.LbOpen.Size = New System.Drawing.Size(89, 13)
        Me.LbOpen.TabIndex = 289
        Me.LbOpen.Text = "เลขที่ใบเบิกสินค้า"
        '
        'LbTransfer
        '
        Me.LbTransfer.AutoSize = True
        Me.LbTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTransfer.Location = New System.Drawing.Point(737, 231)
        Me.LbTransfer.Name = "LbTransfer"
        Me.LbTransfer.Size = New System.Drawing.Size(86, 13)
        Me.LbTransfer.TabIndex = 288
        Me.LbTransfer.Text = "เลขที่การโอนคลัง"
        '
        'TxtTransferdocrun
        '
        Me.TxtTransferdocrun.Location = New System.Drawing.Point(1098, 230)
        Me.TxtTransferdocrun.Name = "TxtTransferdocrun"
        Me.TxtTransferdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtTransferdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTransferdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTransferdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTransferdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtTransferdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTransferdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtTransferdocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtTransferdocrun.TabIndex = 47
        '
        'TxtTransferdocref
        '
        Me.TxtTransferdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTransferdocref.Location = New System.Drawing.Point(902, 230)
        Me.TxtTransferdocref.MaxLength = 20
        Me.TxtTransferdocref.Name = "TxtTransferdocref"
        Me.TxtTransferdocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtTransferdocref.TabIndex = 46
        '
        'TxtOpendocrun
        '
        Me.TxtOpendocrun.Location = New System.Drawing.Point(1098, 204)
        Me.TxtOpendocrun.Name = "TxtOpendocrun"
        Me.TxtOpendocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtOpendocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtOpendocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtOpendocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtOpendocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtOpendocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtOpendocrun.Properties.Mask.EditMask = "n2"
        Me.TxtOpendocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtOpendocrun.TabIndex = 45
        '
        'TxtOpendocref
        '
        Me.TxtOpendocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtOpendocref.Location = New System.Drawing.Point(902, 204)
        Me.TxtOpendocref.MaxLength = 20
        Me.TxtOpendocref.Name = "TxtOpendocref"
        Me.TxtOpendocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtOpendocref.TabIndex = 44
        '
        'TxtRecvotherdocrun
        '
        Me.TxtRecvotherdocrun.Location = New System.Drawing.Point(1098, 178)
        Me.TxtRecvotherdocrun.Name = "TxtRecvotherdocrun"
        Me.TxtRecvotherdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtRecvotherdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRecvotherdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRecvotherdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRecvotherdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtRecvotherdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRecvotherdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtRecvotherdocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtRecvotherdocrun.TabIndex = 43
        '
        'TxtRecvotherdocref
        '
        Me.TxtRecvotherdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRecvotherdocref.Location = New System.Drawing.Point(902, 178)
        Me.TxtRecvotherdocref.MaxLength = 20
        Me.TxtRecvotherdocref.Name = "TxtRecvotherdocref"
        Me.TxtRecvotherdocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtRecvotherdocref.TabIndex = 42
        '
        'LbRecvother
        '
        Me.LbRecvother.AutoSize = True
        Me.LbRecvother.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRecvother.Location = New System.Drawing.Point(737, 179)
        Me.LbRecvother.Name = "LbRecvother"
        Me.LbRecvother.Size = New System.Drawing.Size(125, 13)
        Me.LbRecvother.TabIndex = 281
        Me.LbRecvother.Text = "เลขที่ใบรับสินค้ากรณีอื่นๆ"
        '
        'LbTax
        '
        Me.LbTax.AutoSize = True
        Me.LbTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTax.Location = New System.Drawing.Point(21, 362)
        Me.LbTax.Name = "LbTax"
        Me.LbTax.Size = New System.Drawing.Size(90, 13)
        Me.LbTax.TabIndex = 238
        Me.LbTax.Text = "เลขที่ใบกำกับภาษี"
        '
        'TxtTaxdocrun
        '
        Me.TxtTaxdocrun.Location = New System.Drawing.Point(354, 360)
        Me.TxtTaxdocrun.Name = "TxtTaxdocrun"
        Me.TxtTaxdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtTaxdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTaxdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTaxdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtTaxdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtTaxdocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtTaxdocrun.TabIndex = 27
        '
        'TxtTaxdocref
        '
        Me.TxtTaxdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTaxdocref.Location = New System.Drawing.Point(158, 360)
        Me.TxtTaxdocref.MaxLength = 20
        Me.TxtTaxdocref.Name = "TxtTaxdocref"
        Me.TxtTaxdocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtTaxdocref.TabIndex = 26
        '
        'TxtTempdocrun
        '
        Me.TxtTempdocrun.Location = New System.Drawing.Point(354, 334)
        Me.TxtTempdocrun.Name = "TxtTempdocrun"
        Me.TxtTempdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtTempdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTempdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTempdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTempdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtTempdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTempdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtTempdocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtTempdocrun.TabIndex = 25
        '
        'TxtTempdocref
        '
        Me.TxtTempdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTempdocref.Location = New System.Drawing.Point(158, 334)
        Me.TxtTempdocref.MaxLength = 20
        Me.TxtTempdocref.Name = "TxtTempdocref"
        Me.TxtTempdocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtTempdocref.TabIndex = 24
        '
        'TxtSaledocrun
        '
        Me.TxtSaledocrun.Location = New System.Drawing.Point(354, 308)
        Me.TxtSaledocrun.Name = "TxtSaledocrun"
        Me.TxtSaledocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtSaledocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtSaledocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtSaledocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSaledocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtSaledocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSaledocrun.Properties.Mask.EditMask = "n2"
        Me.TxtSaledocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtSaledocrun.TabIndex = 23
        '
        'TxtSaledocref
        '
        Me.TxtSaledocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSaledocref.Location = New System.Drawing.Point(158, 308)
        Me.TxtSaledocref.MaxLength = 20
        Me.TxtSaledocref.Name = "TxtSaledocref"
        Me.TxtSaledocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtSaledocref.TabIndex = 22
        '
        'TxtPresaledocrun
        '
        Me.TxtPresaledocrun.Location = New System.Drawing.Point(354, 282)
        Me.TxtPresaledocrun.Name = "TxtPresaledocrun"
        Me.TxtPresaledocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtPresaledocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPresaledocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPresaledocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPresaledocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtPresaledocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPresaledocrun.Properties.Mask.EditMask = "n2"
        Me.TxtPresaledocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtPresaledocrun.TabIndex = 21
        '
        'TxtPresaledocref
        '
        Me.TxtPresaledocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPresaledocref.Location = New System.Drawing.Point(158, 282)
        Me.TxtPresaledocref.MaxLength = 20
        Me.TxtPresaledocref.Name = "TxtPresaledocref"
        Me.TxtPresaledocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtPresaledocref.TabIndex = 20
        '
        'TxtRecvdocrun
        '
        Me.TxtRecvdocrun.Location = New System.Drawing.Point(354, 256)
        Me.TxtRecvdocrun.Name = "TxtRecvdocrun"
        Me.TxtRecvdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtRecvdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRecvdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRecvdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRecvdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtRecvdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRecvdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtRecvdocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtRecvdocrun.TabIndex = 19
        '
        'TxtRecvdocref
        '
        Me.TxtRecvdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRecvdocref.Location = New System.Drawing.Point(158, 256)
        Me.TxtRecvdocref.MaxLength = 20
        Me.TxtRecvdocref.Name = "TxtRecvdocref"
        Me.TxtRecvdocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtRecvdocref.TabIndex = 18
        '
        'TxtPodocrun
        '
        Me.TxtPodocrun.Location = New System.Drawing.Point(354, 230)
        Me.TxtPodocrun.Name = "TxtPodocrun"
        Me.TxtPodocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtPodocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPodocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPodocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPodocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtPodocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPodocrun.Properties.Mask.EditMask = "n2"
        Me.TxtPodocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtPodocrun.TabIndex = 17
        '
        'TxtPodocref
        '
        Me.TxtPodocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPodocref.Location = New System.Drawing.Point(158, 230)
        Me.TxtPodocref.MaxLength = 20
        Me.TxtPodocref.Name = "TxtPodocref"
        Me.TxtPodocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtPodocref.TabIndex = 16
        '
        'TxtArdepositdocrun
        '
        Me.TxtArdepositdocrun.Location = New System.Drawing.Point(354, 204)
        Me.TxtArdepositdocrun.Name = "TxtArdepositdocrun"
        Me.TxtArdepositdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtArdepositdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtArdepositdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtArdepositdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArdepositdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtArdepositdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArdepositdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtArdepositdocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtArdepositdocrun.TabIndex = 15
        '
        'TxtArdepositdocref
        '
        Me.TxtArdepositdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArdepositdocref.Location = New System.Drawing.Point(158, 204)
        Me.TxtArdepositdocref.MaxLength = 20
        Me.TxtArdepositdocref.Name = "TxtArdepositdocref"
        Me.TxtArdepositdocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtArdepositdocref.TabIndex = 14
        '
        'TxtApdepositdocrun
        '
        Me.TxtApdepositdocrun.Location = New System.Drawing.Point(354, 178)
        Me.TxtApdepositdocrun.Name = "TxtApdepositdocrun"
        Me.TxtApdepositdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtApdepositdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtApdepositdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtApdepositdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApdepositdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtApdepositdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApdepositdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtApdepositdocrun.Size = New System.Drawing.Size(190, 20)
        Me.TxtApdepositdocrun.TabIndex = 13
        '
        'TxtApdepositdocref
        '
        Me.TxtApdepositdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtApdepositdocref.Location = New System.Drawing.Point(158, 178)
        Me.TxtApdepositdocref.MaxLength = 20
        Me.TxtApdepositdocref.Name = "TxtApdepositdocref"
        Me.TxtApdepositdocref.Size = New System.Drawing.Size(190, 20)
        Me.TxtApdepositdocref.TabIndex = 12
        '
        'TxtProcoderun
        '
        Me.TxtProcoderun.Location = New System.Drawing.Point(354, 152)
        Me.TxtProcoderun.Name = "TxtProcoderun"
        Me.TxtProcoderun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtProcoderun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtProcoderun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtProcoderun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtProcoderun.Properties.EditFormat.FormatString = "n2"
        Me.TxtProcoderun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtProcoderun.Properties.Mask.EditMask = "n2"
        Me.TxtProcoderun.Size = New System.Drawing.Size(190, 20)
        Me.TxtProcoderun.TabIndex = 11
        '
        'TxtProcoderef
        '
        Me.TxtProcoderef.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProcoderef.Location = New System.Drawing.Point(158, 152)
        Me.TxtProcoderef.MaxLength = 20
        Me.TxtProcoderef.Name = "TxtProcoderef"
        Me.TxtProcoderef.Size = New System.Drawing.Size(190, 20)
        Me.TxtProcoderef.TabIndex = 10
        '
        'TxtPersoncoderun
        '
        Me.TxtPersoncoderun.Location = New System.Drawing.Point(354, 100)
        Me.TxtPersoncoderun.Name = "TxtPersoncoderun"
        Me.TxtPersoncoderun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtPersoncoderun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPersoncoderun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPersoncoderun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPersoncoderun.Properties.EditFormat.FormatString = "n2"
        Me.TxtPersoncoderun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPersoncoderun.Properties.Mask.EditMask = "n2"
        Me.TxtPersoncoderun.Size = New System.Drawing.Size(190, 20)
        Me.TxtPersoncoderun.TabIndex = 7
        '
        'TxtPersoncoderef
        '
        Me.TxtPersoncoderef.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPersoncoderef.Location = New System.Drawing.Point(158, 100)
        Me.TxtPersoncoderef.MaxLength = 20
        Me.TxtPersoncoderef.Name = "TxtPersoncoderef"
        Me.TxtPersoncoderef.Size = New System.Drawing.Size(190, 20)
        Me.TxtPersoncoderef.TabIndex = 6
        '
        'TxtStcoderun
        '
        Me.TxtStcoderun.Location = New System.Drawing.Point(354, 74)
        Me.TxtStcoderun.Name = "TxtStcoderun"
        Me.TxtStcoderun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtStcoderun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtStcoderun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtStcoderun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtStcoderun.Properties.EditFormat.FormatString = "n2"
        Me.TxtStcoderun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtStcoderun.Properties.Mask.EditMask = "n2"
        Me.TxtStcoderun.Size = New System.Drawing.Size(190, 20)
        Me.TxtStcoderun.TabIndex = 5
        '
        'TxtStcoderef
        '
        Me.TxtStcoderef.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtStcoderef.Location = New System.Drawing.Point(158, 74)
        Me.TxtStcoderef.MaxLength = 20
        Me.TxtStcoderef.Name = "TxtStcoderef"
        Me.TxtStcoderef.Size = New System.Drawing.Size(190, 20)
        Me.TxtStcoderef.TabIndex = 4
        '
        'TxtApcoderun
        '
        Me.TxtApcoderun.Location = New System.Drawing.Point(354, 48)
        Me.TxtApcoderun.Name = "TxtApcoderun"
        Me.TxtApcoderun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtApcoderun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtApcoderun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtApcoderun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApcoderun.Properties.EditFormat.FormatString = "n2"
        Me.TxtApcoderun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApcoderun.Properties.Mask.EditMask = "n2"
        Me.TxtApcoderun.Size = New System.Drawing.Size(190, 20)
        Me.TxtApcoderun.TabIndex = 3
        '
        'TxtApcoderef
        '
        Me.TxtApcoderef.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtApcoderef.Location = New System.Drawing.Point(158, 48)
        Me.TxtApcoderef.MaxLength = 20
        Me.TxtApcoderef.Name = "TxtApcoderef"
        Me.TxtApcoderef.Size = New System.Drawing.Size(190, 20)
        Me.TxtApcoderef.TabIndex = 2
        '
        'TxtArcoderun
        '
        Me.TxtArcoderun.Location = New System.Drawing.Point(354, 22)
        Me.TxtArcoderun.Name = "TxtArcoderun"
        Me.TxtArcoderun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtArcoderun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtArcoderun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtArcoderun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcoderun.Properties.EditFormat.FormatString = "n2"
        Me.TxtArcoderun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcoderun.Properties.Mask.EditMask = "n2"
        Me.TxtArcoderun.Size = New System.Drawing.Size(190, 20)
        Me.TxtArcoderun.TabIndex = 1
        '
        'LbTemp
        '
        Me.LbTemp.AutoSize = True
        Me.LbTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTemp.Location = New System.Drawing.Point(21, 336)
        Me.LbTemp.Name = "LbTemp"
        Me.LbTemp.Size = New System.Drawing.Size(104, 13)
        Me.LbTemp.TabIndex = 203
        Me.LbTemp.Text = "เลขที่ใบเสร็จชั่วคราว"
        '
        'LbSale
        '
        Me.LbSale.AutoSize = True
        Me.LbSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSale.Location = New System.Drawing.Point(21, 310)
        Me.LbSale.Name = "LbSale"
        Me.LbSale.Size = New System.Drawing.Size(93, 13)
        Me.LbSale.TabIndex = 202
        Me.LbSale.Text = "เลขที่การขายสินค้า"
        '
        'LbApcode
        '
        Me.LbApcode.AutoSize = True
        Me.LbApcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcode.Location = New System.Drawing.Point(21, 50)
        Me.LbApcode.Name = "LbApcode"
        Me.LbApcode.Size = New System.Drawing.Size(95, 13)
        Me.LbApcode.TabIndex = 192
        Me.LbApcode.Text = "เลขที่รหัสผู้จำหน่าย"
        '
        'LbArdeposit
        '
        Me.LbArdeposit.AutoSize = True
        Me.LbArdeposit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArdeposit.Location = New System.Drawing.Point(21, 206)
        Me.LbArdeposit.Name = "LbArdeposit"
        Me.LbArdeposit.Size = New System.Drawing.Size(100, 13)
        Me.LbArdeposit.TabIndex = 191
        Me.LbArdeposit.Text = "เลขที่ใบรับเงินมัดจำ"
        '
        'LbPo
        '
        Me.LbPo.AutoSize = True
        Me.LbPo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPo.Location = New System.Drawing.Point(21, 232)
        Me.LbPo.Name = "LbPo"
        Me.LbPo.Size = New System.Drawing.Size(68, 13)
        Me.LbPo.TabIndex = 190
        Me.LbPo.Text = "เลขที่ใบสั่งซื้อ"
        '
        'LbPersoncode
        '
        Me.LbPersoncode.AutoSize = True
        Me.LbPersoncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersoncode.Location = New System.Drawing.Point(21, 102)
        Me.LbPersoncode.Name = "LbPersoncode"
        Me.LbPersoncode.Size = New System.Drawing.Size(91, 13)
        Me.LbPersoncode.TabIndex = 189
        Me.LbPersoncode.Text = "เลขที่รหัสพนักงาน"
        '
        'TxtArcoderef
        '
        Me.TxtArcoderef.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcoderef.Location = New System.Drawing.Point(158, 22)
        Me.TxtArcoderef.MaxLength = 20
        Me.TxtArcoderef.Name = "TxtArcoderef"
        Me.TxtArcoderef.Size = New System.Drawing.Size(190, 20)
        Me.TxtArcoderef.TabIndex = 0
        '
        'LbStcode
        '
        Me.LbStcode.AutoSize = True
        Me.LbStcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcode.Location = New System.Drawing.Point(21, 76)
        Me.LbStcode.Name = "LbStcode"
        Me.LbStcode.Size = New System.Drawing.Size(76, 13)
        Me.LbStcode.TabIndex = 187
        Me.LbStcode.Text = "เลขที่รหัสสินค้า"
        '
        'LbPresale
        '
        Me.LbPresale.AutoSize = True
        Me.LbPresale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPresale.Location = New System.Drawing.Point(21, 284)
        Me.LbPresale.Name = "LbPresale"
        Me.LbPresale.Size = New System.Drawing.Size(92, 13)
        Me.LbPresale.TabIndex = 182
        Me.LbPresale.Text = "เลขที่ใบเสนอราคา"
        '
        'LbRecv
        '
        Me.LbRecv.AutoSize = True
        Me.LbRecv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRecv.Location = New System.Drawing.Point(21, 258)
        Me.LbRecv.Name = "LbRecv"
        Me.LbRecv.Size = New System.Drawing.Size(83, 13)
        Me.LbRecv.TabIndex = 143
        Me.LbRecv.Text = "เลขที่ใบรับสินค้า"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_docno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1739, 841)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_docno"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ตั้งค่าเลขที่เอกสาร"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtHoldtaxdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtUsercoderun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTaxslipdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtArinvoicedocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSetdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtApadddocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAradddocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtApreducedocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtArreducedocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAppaydocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtArpaydocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTransferdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtOpendocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRecvotherdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTaxdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTempdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSaledocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPresaledocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRecvdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPodocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtArdepositdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtApdepositdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtProcoderun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPersoncoderun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtStcoderun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtApcoderun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtArcoderun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
