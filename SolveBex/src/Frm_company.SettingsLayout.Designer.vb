Partial Class Frm_company
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_company))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.LbCompanyname = New System.Windows.Forms.Label
        Me.TxtCompanyname = New System.Windows.Forms.TextBox
        Me.LbCompanyshortname = New System.Windows.Forms.Label
        Me.TxtCompanyshortname = New System.Windows.Forms.TextBox
        Me.LbCompanybranchcode = New System.Windows.Forms.Label
        Me.TxtCompanybranchcode = New System.Windows.Forms.TextBox
        Me.LbOpencode = New System.Windows.Forms.Label
        Me.TxtCompanyaddr1 = New System.Windows.Forms.TextBox
        Me.TxtCompanyaddr2 = New System.Windows.Forms.TextBox
        Me.LbCompanytel = New System.Windows.Forms.Label
        Me.TxtCompanytel = New System.Windows.Forms.TextBox
        Me.LbCompanyfax = New System.Windows.Forms.Label
        Me.TxtCompanyfax = New System.Windows.Forms.TextBox
        Me.LbCompanymail = New System.Windows.Forms.Label
        Me.TxtCompanymail = New System.Windows.Forms.TextBox
        Me.LbCompanyweb = New System.Windows.Forms.Label
        Me.TxtCompanyweb = New System.Windows.Forms.TextBox
        Me.LbCompanytax = New System.Windows.Forms.Label
        Me.TxtCompanytax = New System.Windows.Forms.TextBox
        Me.LbCompanyreg = New System.Windows.Forms.Label
        Me.TxtCompanyreg = New System.Windows.Forms.TextBox
        Me.LbSettax = New System.Windows.Forms.Label
        Me.ComboSettax = New System.Windows.Forms.ComboBox
        Me.LbTaxrate = New System.Windows.Forms.Label
        Me.TxtTaxrate = New DevExpress.XtraEditors.CalcEdit
        Me.LbRunningdoc = New System.Windows.Forms.Label
        Me.ComboRunningdoc = New System.Windows.Forms.ComboBox
        Me.LbRunningdigit = New System.Windows.Forms.Label
        Me.ComboRunningdigit = New System.Windows.Forms.ComboBox
        Me.LbCleartext = New System.Windows.Forms.Label
        Me.ComboCleartext = New System.Windows.Forms.ComboBox
        Me.LbSeekauto = New System.Windows.Forms.Label
        Me.ComboSeekauto = New System.Windows.Forms.ComboBox
        Me.LbLogclear = New System.Windows.Forms.Label
        Me.TxtLogclear = New DevExpress.XtraEditors.CalcEdit
        Me.LbFormcolor = New System.Windows.Forms.Label
        Me.ComboFormcolor = New System.Windows.Forms.ComboBox
        Me.LbSetbarcode = New System.Windows.Forms.Label
        Me.ComboSetbarcode = New System.Windows.Forms.ComboBox
        Me.LbPricetype = New System.Windows.Forms.Label
        Me.ComboPricetype = New System.Windows.Forms.ComboBox
        Me.LbWorkround = New System.Windows.Forms.Label
        Me.ComboWorkround = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtTransday = New DevExpress.XtraEditors.DateEdit
        Me.LbRoundcode = New System.Windows.Forms.Label
        Me.ComboRoundcode = New System.Windows.Forms.ComboBox
        Me.LbMachineNo = New System.Windows.Forms.Label
        Me.TxtMachineNo = New System.Windows.Forms.TextBox
        Me.LbLocationcode = New System.Windows.Forms.Label
        Me.ComboLocationcode = New System.Windows.Forms.ComboBox
        Me.LbCashdrawerComport = New System.Windows.Forms.Label
        Me.ComboCashdrawerComport = New System.Windows.Forms.ComboBox
        Me.LbDisplayComport = New System.Windows.Forms.Label
        Me.ComboDisplayComport = New System.Windows.Forms.ComboBox
        Me.LbSameuser = New System.Windows.Forms.Label
        Me.ComboSameuser = New System.Windows.Forms.ComboBox
        Me.LbLinkaccount = New System.Windows.Forms.Label
        Me.ComboLinkaccount = New System.Windows.Forms.ComboBox
        Me.LbPointchg = New System.Windows.Forms.Label
        Me.TxtPointchg = New DevExpress.XtraEditors.CalcEdit
        Me.LbPointmoney = New System.Windows.Forms.Label
        Me.TxtPointmoney = New DevExpress.XtraEditors.CalcEdit
        Me.LbCusdisplay = New System.Windows.Forms.Label
        Me.ComboCusdisplay = New System.Windows.Forms.ComboBox
        Me.LbCustomerIP = New System.Windows.Forms.Label
        Me.TxtIPAddr = New System.Windows.Forms.TextBox
        Me.LbFormSize = New System.Windows.Forms.Label
        Me.ComboFormSize = New System.Windows.Forms.ComboBox
        Me.LbCalcstocktotal = New System.Windows.Forms.Label
        Me.ComboCalcstocktotal = New System.Windows.Forms.ComboBox
        Me.LbPrintbilltype = New System.Windows.Forms.Label
        Me.ComboPrintbilltype = New System.Windows.Forms.ComboBox
        Me.LbPrintbillpreview = New System.Windows.Forms.Label
        Me.ComboPrintbillpreview = New System.Windows.Forms.ComboBox
        Me.LbBilltaxfile1 = New System.Windows.Forms.Label
        Me.TxtBilltaxfile1 = New System.Windows.Forms.TextBox
        Me.BtnSeekBilltaxfile1 = New System.Windows.Forms.Button
        Me.BtnDesignBilltaxfile1 = New System.Windows.Forms.Button
        Me.LbBilltaxfile2 = New System.Windows.Forms.Label
        Me.TxtBilltaxfile2 = New System.Windows.Forms.TextBox
        Me.BtnSeekBilltaxfile2 = New System.Windows.Forms.Button
        Me.BtnDesignBilltaxfile2 = New System.Windows.Forms.Button
        Me.LbBilltaxfile3 = New System.Windows.Forms.Label
        Me.TxtBilltaxfile3 = New System.Windows.Forms.TextBox
        Me.BtnSeekBilltaxfile3 = New System.Windows.Forms.Button
        Me.BtnDesignBilltaxfile3 = New System.Windows.Forms.Button
        Me.LbBilltaxfile4 = New System.Windows.Forms.Label
        Me.TxtBilltaxfile4 = New System.Windows.Forms.TextBox
        Me.BtnSeekBilltaxfile4 = New System.Windows.Forms.Button
        Me.BtnDesignBilltaxfile4 = New System.Windows.Forms.Button
        Me.LbBilltaxfile5 = New System.Windows.Forms.Label
        Me.TxtBilltaxfile5 = New System.Windows.Forms.TextBox
        Me.BtnSeekBilltaxfile5 = New System.Windows.Forms.Button
        Me.BtnDesignBilltaxfile5 = New System.Windows.Forms.Button
        Me.LbBilltmpfile1 = New System.Windows.Forms.Label
        Me.TxtBilltmpfile1 = New System.Windows.Forms.TextBox
        Me.BtnSeekBilltmpfile1 = New System.Windows.Forms.Button
        Me.BtnDesignBilltmpfile1 = New System.Windows.Forms.Button
        Me.LbBilltmpfile2 = New System.Windows.Forms.Label
        Me.TxtBilltmpfile2 = New System.Windows.Forms.TextBox
        Me.BtnSeekBilltmpfile2 = New System.Windows.Forms.Button
        Me.BtnDesignBilltmpfile2 = New System.Windows.Forms.Button
        Me.LbPOSPrintbilltype = New System.Windows.Forms.Label
        Me.ComboPOSPrintbilltype = New System.Windows.Forms.ComboBox
        Me.LbPOSBilltaxfile = New System.Windows.Forms.Label
        Me.TxtPOSBilltaxfile = New System.Windows.Forms.TextBox
        Me.BtnSeekPOSBilltaxfile = New System.Windows.Forms.Button
        Me.BtnDesignPOSBilltaxfile = New System.Windows.Forms.Button
        Me.LbPOSBilltmpfile = New System.Windows.Forms.Label
        Me.TxtPOSBilltmpfile = New System.Windows.Forms.TextBox
        Me.BtnSeekPOSBilltmpfile = New System.Windows.Forms.Button
        Me.BtnDesignPOSBilltmpfile = New System.Windows.Forms.Button
        Me.LbPOSbilladv = New System.Windows.Forms.Label
        Me.TxtPOSBilladv = New System.Windows.Forms.TextBox
        Me.LbPOSPrintBillpreview = New System.Windows.Forms.Label
        Me.ComboPOSPrintBillpreview = New System.Windows.Forms.ComboBox
        Me.LbPOSPrintnow = New System.Windows.Forms.Label
        Me.ComboPOSPrintnow = New System.Windows.Forms.ComboBox
        Me.LbDigitalscale = New System.Windows.Forms.Label
        Me.TxtDigitalscale = New System.Windows.Forms.TextBox
        Me.LbDigitalstcode = New System.Windows.Forms.Label
        Me.ComboDigitalstcode = New System.Windows.Forms.ComboBox
        Me.LbDigitalprice = New System.Windows.Forms.Label
        Me.ComboDigitalprice = New System.Windows.Forms.ComboBox
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtLogclear.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPointchg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPointmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTransday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTransday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 0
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
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 546)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LbCompanyname)
        Me.TabPage1.Controls.Add(Me.TxtCompanyname)
        Me.TabPage1.Controls.Add(Me.LbCompanyshortname)
        Me.TabPage1.Controls.Add(Me.TxtCompanyshortname)
        Me.TabPage1.Controls.Add(Me.LbCompanybranchcode)
        Me.TabPage1.Controls.Add(Me.TxtCompanybranchcode)
        Me.TabPage1.Controls.Add(Me.LbOpencode)
        Me.TabPage1.Controls.Add(Me.TxtCompanyaddr1)
        Me.TabPage1.Controls.Add(Me.TxtCompanyaddr2)
        Me.TabPage1.Controls.Add(Me.LbCompanytel)
        Me.TabPage1.Controls.Add(Me.TxtCompanytel)
        Me.TabPage1.Controls.Add(Me.LbCompanyfax)
        Me.TabPage1.Controls.Add(Me.TxtCompanyfax)
        Me.TabPage1.Controls.Add(Me.LbCompanymail)
        Me.TabPage1.Controls.Add(Me.TxtCompanymail)
        Me.TabPage1.Controls.Add(Me.LbCompanyweb)
        Me.TabPage1.Controls.Add(Me.TxtCompanyweb)
        Me.TabPage1.Controls.Add(Me.LbCompanytax)
        Me.TabPage1.Controls.Add(Me.TxtCompanytax)
        Me.TabPage1.Controls.Add(Me.LbCompanyreg)
        Me.TabPage1.Controls.Add(Me.TxtCompanyreg)
        Me.TabPage1.Controls.Add(Me.LbSettax)
        Me.TabPage1.Controls.Add(Me.ComboSettax)
        Me.TabPage1.Controls.Add(Me.LbTaxrate)
        Me.TabPage1.Controls.Add(Me.TxtTaxrate)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 519)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลบริษัท"
        '
        'LbCompanyname
        '
        Me.LbCompanyname.AutoSize = True
        Me.LbCompanyname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanyname.Location = New System.Drawing.Point(21, 31)
        Me.LbCompanyname.Name = "LbCompanyname"
        Me.LbCompanyname.Size = New System.Drawing.Size(150, 13)
        Me.LbCompanyname.TabIndex = 1
        Me.LbCompanyname.Text = "ชื่อบริษัท"
        '
        'TxtCompanyname
        '
        Me.TxtCompanyname.Location = New System.Drawing.Point(241, 28)
        Me.TxtCompanyname.Name = "TxtCompanyname"
        Me.TxtCompanyname.Size = New System.Drawing.Size(400, 20)
        Me.TxtCompanyname.TabIndex = 2
        '
        'LbCompanyshortname
        '
        Me.LbCompanyshortname.AutoSize = True
        Me.LbCompanyshortname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanyshortname.Location = New System.Drawing.Point(21, 58)
        Me.LbCompanyshortname.Name = "LbCompanyshortname"
        Me.LbCompanyshortname.Size = New System.Drawing.Size(150, 13)
        Me.LbCompanyshortname.TabIndex = 3
        Me.LbCompanyshortname.Text = "ชื่อย่อบริษัท"
        '
        'TxtCompanyshortname
        '
        Me.TxtCompanyshortname.Location = New System.Drawing.Point(241, 55)
        Me.TxtCompanyshortname.Name = "TxtCompanyshortname"
        Me.TxtCompanyshortname.Size = New System.Drawing.Size(400, 20)
        Me.TxtCompanyshortname.TabIndex = 4
        '
        'LbCompanybranchcode
        '
        Me.LbCompanybranchcode.AutoSize = True
        Me.LbCompanybranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanybranchcode.Location = New System.Drawing.Point(21, 85)
        Me.LbCompanybranchcode.Name = "LbCompanybranchcode"
        Me.LbCompanybranchcode.Size = New System.Drawing.Size(150, 13)
        Me.LbCompanybranchcode.TabIndex = 5
        Me.LbCompanybranchcode.Text = "รหัสสาขา (สรรพากร)"
        '
        'TxtCompanybranchcode
        '
        Me.TxtCompanybranchcode.Location = New System.Drawing.Point(241, 82)
        Me.TxtCompanybranchcode.Name = "TxtCompanybranchcode"
        Me.TxtCompanybranchcode.Size = New System.Drawing.Size(157, 20)
        Me.TxtCompanybranchcode.TabIndex = 6
        '
        'LbOpencode
        '
        Me.LbOpencode.AutoSize = True
        Me.LbOpencode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbOpencode.Location = New System.Drawing.Point(21, 112)
        Me.LbOpencode.Name = "LbOpencode"
        Me.LbOpencode.Size = New System.Drawing.Size(150, 13)
        Me.LbOpencode.TabIndex = 7
        Me.LbOpencode.Text = "ที่อยู่"
        '
        'TxtCompanyaddr1
        '
        Me.TxtCompanyaddr1.Location = New System.Drawing.Point(241, 109)
        Me.TxtCompanyaddr1.Name = "TxtCompanyaddr1"
        Me.TxtCompanyaddr1.Size = New System.Drawing.Size(400, 20)
        Me.TxtCompanyaddr1.TabIndex = 8
        '
        'TxtCompanyaddr2
        '
        Me.TxtCompanyaddr2.Location = New System.Drawing.Point(241, 136)
        Me.TxtCompanyaddr2.Name = "TxtCompanyaddr2"
        Me.TxtCompanyaddr2.Size = New System.Drawing.Size(400, 20)
        Me.TxtCompanyaddr2.TabIndex = 9
        '
        'LbCompanytel
        '
        Me.LbCompanytel.AutoSize = True
        Me.LbCompanytel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanytel.Location = New System.Drawing.Point(21, 166)
        Me.LbCompanytel.Name = "LbCompanytel"
        Me.LbCompanytel.Size = New System.Drawing.Size(150, 13)
        Me.LbCompanytel.TabIndex = 10
        Me.LbCompanytel.Text = "โทรศัพท์"
        '
        'TxtCompanytel
        '
        Me.TxtCompanytel.Location = New System.Drawing.Point(241, 163)
        Me.TxtCompanytel.Name = "TxtCompanytel"
        Me.TxtCompanytel.Size = New System.Drawing.Size(400, 20)
        Me.TxtCompanytel.TabIndex = 11
        '
        'LbCompanyfax
        '
        Me.LbCompanyfax.AutoSize = True
        Me.LbCompanyfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanyfax.Location = New System.Drawing.Point(21, 193)
        Me.LbCompanyfax.Name = "LbCompanyfax"
        Me.LbCompanyfax.Size = New System.Drawing.Size(150, 13)
        Me.LbCompanyfax.TabIndex = 12
        Me.LbCompanyfax.Text = "โทรสาร"
        '
        'TxtCompanyfax
        '
        Me.TxtCompanyfax.Location = New System.Drawing.Point(241, 190)
        Me.TxtCompanyfax.Name = "TxtCompanyfax"
        Me.TxtCompanyfax.Size = New System.Drawing.Size(400, 20)
        Me.TxtCompanyfax.TabIndex = 13
        '
        'LbCompanymail
        '
        Me.LbCompanymail.AutoSize = True
        Me.LbCompanymail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanymail.Location = New System.Drawing.Point(21, 220)
        Me.LbCompanymail.Name = "LbCompanymail"
        Me.LbCompanymail.Size = New System.Drawing.Size(150, 13)
        Me.LbCompanymail.TabIndex = 14
        Me.LbCompanymail.Text = "อีเมล์"
        '
        'TxtCompanymail
        '
        Me.TxtCompanymail.Location = New System.Drawing.Point(241, 217)
        Me.TxtCompanymail.Name = "TxtCompanymail"
        Me.TxtCompanymail.Size = New System.Drawing.Size(400, 20)
        Me.TxtCompanymail.TabIndex = 15
        '
        'LbCompanyweb
        '
        Me.LbCompanyweb.AutoSize = True
        Me.LbCompanyweb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanyweb.Location = New System.Drawing.Point(21, 247)
        Me.LbCompanyweb.Name = "LbCompanyweb"
        Me.LbCompanyweb.Size = New System.Drawing.Size(150, 13)
        Me.LbCompanyweb.TabIndex = 16
        Me.LbCompanyweb.Text = "เว็บไซต์"
        '
        'TxtCompanyweb
        '
        Me.TxtCompanyweb.Location = New System.Drawing.Point(241, 244)
        Me.TxtCompanyweb.Name = "TxtCompanyweb"
        Me.TxtCompanyweb.Size = New System.Drawing.Size(400, 20)
        Me.TxtCompanyweb.TabIndex = 17
        '
        'LbCompanytax
        '
        Me.LbCompanytax.AutoSize = True
        Me.LbCompanytax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanytax.Location = New System.Drawing.Point(21, 274)
        Me.LbCompanytax.Name = "LbCompanytax"
        Me.LbCompanytax.Size = New System.Drawing.Size(150, 13)
        Me.LbCompanytax.TabIndex = 18
        Me.LbCompanytax.Text = "เลขประจำตัวผู้เสียภาษี"
        '
        'TxtCompanytax
        '
        Me.TxtCompanytax.Location = New System.Drawing.Point(241, 271)
        Me.TxtCompanytax.Name = "TxtCompanytax"
        Me.TxtCompanytax.Size = New System.Drawing.Size(400, 20)
        Me.TxtCompanytax.TabIndex = 19
        '
        'LbCompanyreg
        '
        Me.LbCompanyreg.AutoSize = True
        Me.LbCompanyreg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanyreg.Location = New System.Drawing.Point(21, 301)
        Me.LbCompanyreg.Name = "LbCompanyreg"
        Me.LbCompanyreg.Size = New System.Drawing.Size(150, 13)
        Me.LbCompanyreg.TabIndex = 20
        Me.LbCompanyreg.Text = "เลขทะเบียนการค้า"
        '
        'TxtCompanyreg
        '
        Me.TxtCompanyreg.Location = New System.Drawing.Point(241, 298)
        Me.TxtCompanyreg.Name = "TxtCompanyreg"
        Me.TxtCompanyreg.Size = New System.Drawing.Size(400, 20)
        Me.TxtCompanyreg.TabIndex = 21
        '
        'LbSettax
        '
        Me.LbSettax.AutoSize = True
        Me.LbSettax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSettax.Location = New System.Drawing.Point(21, 328)
        Me.LbSettax.Name = "LbSettax"
        Me.LbSettax.Size = New System.Drawing.Size(150, 13)
        Me.LbSettax.TabIndex = 22
        Me.LbSettax.Text = "ประเภทภาษี"
        '
        'ComboSettax
        '
        Me.ComboSettax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSettax.FormattingEnabled = True
        Me.ComboSettax.Items.AddRange(New Object() {"1 = สินค้ารวมภาษี", "2 = สินค้าแยกภาษี", "3 = ไม่คิดภาษี"})
        Me.ComboSettax.Location = New System.Drawing.Point(241, 325)
        Me.ComboSettax.Name = "ComboSettax"
        Me.ComboSettax.Size = New System.Drawing.Size(157, 21)
        Me.ComboSettax.TabIndex = 23
        '
        'LbTaxrate
        '
        Me.LbTaxrate.AutoSize = True
        Me.LbTaxrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxrate.Location = New System.Drawing.Point(21, 355)
        Me.LbTaxrate.Name = "LbTaxrate"
        Me.LbTaxrate.Size = New System.Drawing.Size(150, 13)
        Me.LbTaxrate.TabIndex = 24
        Me.LbTaxrate.Text = "อัตราภาษี (%)"
        '
        'TxtTaxrate
        '
        Me.TxtTaxrate.Location = New System.Drawing.Point(241, 352)
        Me.TxtTaxrate.Name = "TxtTaxrate"
        Me.TxtTaxrate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtTaxrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTaxrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.Mask.EditMask = "n2"
        Me.TxtTaxrate.Size = New System.Drawing.Size(157, 20)
        Me.TxtTaxrate.TabIndex = 25
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.LbRunningdoc)
        Me.TabPage2.Controls.Add(Me.ComboRunningdoc)
        Me.TabPage2.Controls.Add(Me.LbRunningdigit)
        Me.TabPage2.Controls.Add(Me.ComboRunningdigit)
        Me.TabPage2.Controls.Add(Me.LbCleartext)
        Me.TabPage2.Controls.Add(Me.ComboCleartext)
        Me.TabPage2.Controls.Add(Me.LbSeekauto)
        Me.TabPage2.Controls.Add(Me.ComboSeekauto)
        Me.TabPage2.Controls.Add(Me.LbLogclear)
        Me.TabPage2.Controls.Add(Me.TxtLogclear)
        Me.TabPage2.Controls.Add(Me.LbFormcolor)
        Me.TabPage2.Controls.Add(Me.ComboFormcolor)
        Me.TabPage2.Controls.Add(Me.LbSetbarcode)
        Me.TabPage2.Controls.Add(Me.ComboSetbarcode)
        Me.TabPage2.Controls.Add(Me.LbPricetype)
        Me.TabPage2.Controls.Add(Me.ComboPricetype)
        Me.TabPage2.Controls.Add(Me.LbWorkround)
        Me.TabPage2.Controls.Add(Me.ComboWorkround)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.TxtTransday)
        Me.TabPage2.Controls.Add(Me.LbRoundcode)
        Me.TabPage2.Controls.Add(Me.ComboRoundcode)
        Me.TabPage2.Controls.Add(Me.LbMachineNo)
        Me.TabPage2.Controls.Add(Me.TxtMachineNo)
        Me.TabPage2.Controls.Add(Me.LbLocationcode)
        Me.TabPage2.Controls.Add(Me.ComboLocationcode)
        Me.TabPage2.Controls.Add(Me.LbCashdrawerComport)
        Me.TabPage2.Controls.Add(Me.ComboCashdrawerComport)
        Me.TabPage2.Controls.Add(Me.LbDisplayComport)
        Me.TabPage2.Controls.Add(Me.ComboDisplayComport)
        Me.TabPage2.Controls.Add(Me.LbSameuser)
        Me.TabPage2.Controls.Add(Me.ComboSameuser)
        Me.TabPage2.Controls.Add(Me.LbLinkaccount)
        Me.TabPage2.Controls.Add(Me.ComboLinkaccount)
        Me.TabPage2.Controls.Add(Me.LbPointchg)
        Me.TabPage2.Controls.Add(Me.TxtPointchg)
        Me.TabPage2.Controls.Add(Me.LbPointmoney)
        Me.TabPage2.Controls.Add(Me.TxtPointmoney)
        Me.TabPage2.Controls.Add(Me.LbCusdisplay)
        Me.TabPage2.Controls.Add(Me.ComboCusdisplay)
        Me.TabPage2.Controls.Add(Me.LbCustomerIP)
        Me.TabPage2.Controls.Add(Me.TxtIPAddr)
        Me.TabPage2.Controls.Add(Me.LbFormSize)
        Me.TabPage2.Controls.Add(Me.ComboFormSize)
        Me.TabPage2.Controls.Add(Me.LbCalcstocktotal)
        Me.TabPage2.Controls.Add(Me.ComboCalcstocktotal)
        Me.TabPage2.ImageIndex = 0
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(996, 519)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "กำหนดค่าการทำงาน"
        '
        'LbRunningdoc
        '
        Me.LbRunningdoc.AutoSize = True
        Me.LbRunningdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRunningdoc.Location = New System.Drawing.Point(21, 31)
        Me.LbRunningdoc.Name = "LbRunningdoc"
        Me.LbRunningdoc.Size = New System.Drawing.Size(150, 13)
        Me.LbRunningdoc.TabIndex = 26
        Me.LbRunningdoc.Text = "รันเลขที่เอกสารอัตโนมัติ"
        '
        'ComboRunningdoc
        '
        Me.ComboRunningdoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRunningdoc.FormattingEnabled = True
        Me.ComboRunningdoc.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboRunningdoc.Location = New System.Drawing.Point(262, 28)
        Me.ComboRunningdoc.Name = "ComboRunningdoc"
        Me.ComboRunningdoc.Size = New System.Drawing.Size(183, 21)
        Me.ComboRunningdoc.TabIndex = 27
        '
        'LbRunningdigit
        '
        Me.LbRunningdigit.AutoSize = True
        Me.LbRunningdigit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRunningdigit.Location = New System.Drawing.Point(21, 58)
        Me.LbRunningdigit.Name = "LbRunningdigit"
        Me.LbRunningdigit.Size = New System.Drawing.Size(150, 13)
        Me.LbRunningdigit.TabIndex = 28
        Me.LbRunningdigit.Text = "จำนวนหลักของเลขที่เอกสาร"
        '
        'ComboRunningdigit
        '
        Me.ComboRunningdigit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRunningdigit.FormattingEnabled = True
        Me.ComboRunningdigit.Items.AddRange(New Object() {"3", "4", "5", "6", "7", "8"})
        Me.ComboRunningdigit.Location = New System.Drawing.Point(262, 55)
        Me.ComboRunningdigit.Name = "ComboRunningdigit"
        Me.ComboRunningdigit.Size = New System.Drawing.Size(183, 21)
        Me.ComboRunningdigit.TabIndex = 29
        '
        'LbCleartext
        '
        Me.LbCleartext.AutoSize = True
        Me.LbCleartext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCleartext.Location = New System.Drawing.Point(21, 85)
        Me.LbCleartext.Name = "LbCleartext"
        Me.LbCleartext.Size = New System.Drawing.Size(150, 13)
        Me.LbCleartext.TabIndex = 30
        Me.LbCleartext.Text = "ล้างหน้าจอหลังบันทึก"
        '
        'ComboCleartext
        '
        Me.ComboCleartext.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCleartext.FormattingEnabled = True
        Me.ComboCleartext.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboCleartext.Location = New System.Drawing.Point(262, 82)
        Me.ComboCleartext.Name = "ComboCleartext"
        Me.ComboCleartext.Size = New System.Drawing.Size(183, 21)
        Me.ComboCleartext.TabIndex = 31
        '
        'LbSeekauto
        '
        Me.LbSeekauto.AutoSize = True
        Me.LbSeekauto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSeekauto.Location = New System.Drawing.Point(21, 112)
        Me.LbSeekauto.Name = "LbSeekauto"
        Me.LbSeekauto.Size = New System.Drawing.Size(150, 13)
        Me.LbSeekauto.TabIndex = 32
        Me.LbSeekauto.Text = "ค้นหาข้อมูลอัตโนมัติ"
        '
        'ComboSeekauto
        '
        Me.ComboSeekauto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSeekauto.FormattingEnabled = True
        Me.ComboSeekauto.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboSeekauto.Location = New System.Drawing.Point(262, 109)
        Me.ComboSeekauto.Name = "ComboSeekauto"
        Me.ComboSeekauto.Size = New System.Drawing.Size(183, 21)
        Me.ComboSeekauto.TabIndex = 33
        '
        'LbLogclear
        '
        Me.LbLogclear.AutoSize = True
        Me.LbLogclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbLogclear.Location = New System.Drawing.Point(21, 139)
        Me.LbLogclear.Name = "LbLogclear"
        Me.LbLogclear.Size = New System.Drawing.Size(150, 13)
        Me.LbLogclear.TabIndex = 34
        Me.LbLogclear.Text = "เก็บประวัติการใช้งาน (วัน)"
        '
        'TxtLogclear
        '
        Me.TxtLogclear.Location = New System.Drawing.Point(262, 136)
        Me.TxtLogclear.Name = "TxtLogclear"
        Me.TxtLogclear.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtLogclear.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtLogclear.Properties.DisplayFormat.FormatString = "n0"
        Me.TxtLogclear.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtLogclear.Properties.EditFormat.FormatString = "n0"
        Me.TxtLogclear.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtLogclear.Properties.Mask.EditMask = "n0"
        Me.TxtLogclear.Size = New System.Drawing.Size(183, 20)
        Me.TxtLogclear.TabIndex = 35
        '
        'LbFormcolor
        '
        Me.LbFormcolor.AutoSize = True
        Me.LbFormcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbFormcolor.Location = New System.Drawing.Point(21, 166)
        Me.LbFormcolor.Name = "LbFormcolor"
        Me.LbFormcolor.Size = New System.Drawing.Size(150, 13)
        Me.LbFormcolor.TabIndex = 36
        Me.LbFormcolor.Text = "สีของโปรแกรม"
        '
        'ComboFormcolor
        '
        Me.ComboFormcolor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFormcolor.FormattingEnabled = True
        Me.ComboFormcolor.Items.AddRange(New Object() {"1 = Office2007 Black", "2 = Office2007 Silver", "3 = Office2007 Blue"})
        Me.ComboFormcolor.Location = New System.Drawing.Point(262, 163)
        Me.ComboFormcolor.Name = "ComboFormcolor"
        Me.ComboFormcolor.Size = New System.Drawing.Size(183, 21)
        Me.ComboFormcolor.TabIndex = 37
        '
        'LbSetbarcode
        '
        Me.LbSetbarcode.AutoSize = True
        Me.LbSetbarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSetbarcode.Location = New System.Drawing.Point(21, 193)
        Me.LbSetbarcode.Name = "LbSetbarcode"
        Me.LbSetbarcode.Size = New System.Drawing.Size(150, 13)
        Me.LbSetbarcode.TabIndex = 38
        Me.LbSetbarcode.Text = "ใช้รหัสสินค้าเป็นบาร์โค้ด"
        '
        'ComboSetbarcode
        '
        Me.ComboSetbarcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSetbarcode.FormattingEnabled = True
        Me.ComboSetbarcode.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboSetbarcode.Location = New System.Drawing.Point(262, 190)
        Me.ComboSetbarcode.Name = "ComboSetbarcode"
        Me.ComboSetbarcode.Size = New System.Drawing.Size(183, 21)
        Me.ComboSetbarcode.TabIndex = 39
        '
        'LbPricetype
        '
        Me.LbPricetype.AutoSize = True
        Me.LbPricetype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPricetype.Location = New System.Drawing.Point(21, 220)
        Me.LbPricetype.Name = "LbPricetype"
        Me.LbPricetype.Size = New System.Drawing.Size(150, 13)
        Me.LbPricetype.TabIndex = 40
        Me.LbPricetype.Text = "ราคาขายเริ่มต้น"
        '
        'ComboPricetype
        '
        Me.ComboPricetype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPricetype.FormattingEnabled = True
        Me.ComboPricetype.Items.AddRange(New Object() {"A", "B", "C", "D", "E"})
        Me.ComboPricetype.Location = New System.Drawing.Point(262, 217)
        Me.ComboPricetype.Name = "ComboPricetype"
        Me.ComboPricetype.Size = New System.Drawing.Size(183, 21)
        Me.ComboPricetype.TabIndex = 41
        '
        'LbWorkround
        '
        Me.LbWorkround.AutoSize = True
        Me.LbWorkround.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbWorkround.Location = New System.Drawing.Point(21, 247)
        Me.LbWorkround.Name = "LbWorkround"
        Me.LbWorkround.Size = New System.Drawing.Size(150, 13)
        Me.LbWorkround.TabIndex = 42
        Me.LbWorkround.Text = "ทำงานแบบกะ (รอบ)"
        '
        'ComboWorkround
        '
        Me.ComboWorkround.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWorkround.FormattingEnabled = True
        Me.ComboWorkround.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboWorkround.Location = New System.Drawing.Point(262, 244)
        Me.ComboWorkround.Name = "ComboWorkround"
        Me.ComboWorkround.Size = New System.Drawing.Size(183, 21)
        Me.ComboWorkround.TabIndex = 43
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label8.Location = New System.Drawing.Point(21, 274)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 13)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "วันที่ทำงาน"
        '
        'TxtTransday
        '
        Me.TxtTransday.EditValue = Nothing
        Me.TxtTransday.Location = New System.Drawing.Point(262, 271)
        Me.TxtTransday.Name = "TxtTransday"
        Me.TxtTransday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTransday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtTransday.Size = New System.Drawing.Size(183, 20)
        Me.TxtTransday.TabIndex = 45
        '
        'LbRoundcode
        '
        Me.LbRoundcode.AutoSize = True
        Me.LbRoundcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoundcode.Location = New System.Drawing.Point(21, 301)
        Me.LbRoundcode.Name = "LbRoundcode"
        Me.LbRoundcode.Size = New System.Drawing.Size(150, 13)
        Me.LbRoundcode.TabIndex = 46
        Me.LbRoundcode.Text = "รหัสกะ (รอบ)"
        '
        'ComboRoundcode
        '
        Me.ComboRoundcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRoundcode.FormattingEnabled = True
        Me.ComboRoundcode.Location = New System.Drawing.Point(262, 298)
        Me.ComboRoundcode.Name = "ComboRoundcode"
        Me.ComboRoundcode.Size = New System.Drawing.Size(183, 21)
        Me.ComboRoundcode.TabIndex = 47
        '
        'LbMachineNo
        '
        Me.LbMachineNo.AutoSize = True
        Me.LbMachineNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMachineNo.Location = New System.Drawing.Point(21, 328)
        Me.LbMachineNo.Name = "LbMachineNo"
        Me.LbMachineNo.Size = New System.Drawing.Size(150, 13)
        Me.LbMachineNo.TabIndex = 48
        Me.LbMachineNo.Text = "หมายเลขเครื่อง"
        '
        'TxtMachineNo
        '
        Me.TxtMachineNo.Location = New System.Drawing.Point(262, 325)
        Me.TxtMachineNo.Name = "TxtMachineNo"
        Me.TxtMachineNo.Size = New System.Drawing.Size(183, 20)
        Me.TxtMachineNo.TabIndex = 49
        '
        'LbLocationcode
        '
        Me.LbLocationcode.AutoSize = True
        Me.LbLocationcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbLocationcode.Location = New System.Drawing.Point(21, 355)
        Me.LbLocationcode.Name = "LbLocationcode"
        Me.LbLocationcode.Size = New System.Drawing.Size(150, 13)
        Me.LbLocationcode.TabIndex = 50
        Me.LbLocationcode.Text = "คลังสินค้า"
        '
        'ComboLocationcode
        '
        Me.ComboLocationcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLocationcode.FormattingEnabled = True
        Me.ComboLocationcode.Location = New System.Drawing.Point(262, 352)
        Me.ComboLocationcode.Name = "ComboLocationcode"
        Me.ComboLocationcode.Size = New System.Drawing.Size(183, 21)
        Me.ComboLocationcode.TabIndex = 51
        '
        'LbCashdrawerComport
        '
        Me.LbCashdrawerComport.AutoSize = True
        Me.LbCashdrawerComport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCashdrawerComport.Location = New System.Drawing.Point(21, 382)
        Me.LbCashdrawerComport.Name = "LbCashdrawerComport"
        Me.LbCashdrawerComport.Size = New System.Drawing.Size(150, 13)
        Me.LbCashdrawerComport.TabIndex = 52
        Me.LbCashdrawerComport.Text = "พอร์ตลิ้นชักเก็บเงิน"
        '
        'ComboCashdrawerComport
        '
        Me.ComboCashdrawerComport.FormattingEnabled = True
        Me.ComboCashdrawerComport.Items.AddRange(New Object() {"", "COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8", "COM9"})
        Me.ComboCashdrawerComport.Location = New System.Drawing.Point(262, 379)
        Me.ComboCashdrawerComport.Name = "ComboCashdrawerComport"
        Me.ComboCashdrawerComport.Size = New System.Drawing.Size(183, 21)
        Me.ComboCashdrawerComport.TabIndex = 53
        '
        'LbDisplayComport
        '
        Me.LbDisplayComport.AutoSize = True
        Me.LbDisplayComport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDisplayComport.Location = New System.Drawing.Point(21, 409)
        Me.LbDisplayComport.Name = "LbDisplayComport"
        Me.LbDisplayComport.Size = New System.Drawing.Size(150, 13)
        Me.LbDisplayComport.TabIndex = 54
        Me.LbDisplayComport.Text = "พอร์ตจอแสดงราคา"
        '
        'ComboDisplayComport
        '
        Me.ComboDisplayComport.FormattingEnabled = True
        Me.ComboDisplayComport.Items.AddRange(New Object() {"", "COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8", "COM9"})
        Me.ComboDisplayComport.Location = New System.Drawing.Point(262, 406)
        Me.ComboDisplayComport.Name = "ComboDisplayComport"
        Me.ComboDisplayComport.Size = New System.Drawing.Size(183, 21)
        Me.ComboDisplayComport.TabIndex = 55
        '
        'LbSameuser
        '
        Me.LbSameuser.AutoSize = True
        Me.LbSameuser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSameuser.Location = New System.Drawing.Point(21, 436)
        Me.LbSameuser.Name = "LbSameuser"
        Me.LbSameuser.Size = New System.Drawing.Size(150, 13)
        Me.LbSameuser.TabIndex = 56
        Me.LbSameuser.Text = "ใช้ผู้ใช้ซ้ำกันได้"
        '
        'ComboSameuser
        '
        Me.ComboSameuser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSameuser.FormattingEnabled = True
        Me.ComboSameuser.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboSameuser.Location = New System.Drawing.Point(262, 433)
        Me.ComboSameuser.Name = "ComboSameuser"
        Me.ComboSameuser.Size = New System.Drawing.Size(183, 21)
        Me.ComboSameuser.TabIndex = 57
        '
        'LbLinkaccount
        '
        Me.LbLinkaccount.AutoSize = True
        Me.LbLinkaccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbLinkaccount.Location = New System.Drawing.Point(21, 463)
        Me.LbLinkaccount.Name = "LbLinkaccount"
        Me.LbLinkaccount.Size = New System.Drawing.Size(150, 13)
        Me.LbLinkaccount.TabIndex = 58
        Me.LbLinkaccount.Text = "เชื่อมโยงระบบบัญชี"
        '
        'ComboLinkaccount
        '
        Me.ComboLinkaccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLinkaccount.FormattingEnabled = True
        Me.ComboLinkaccount.Items.AddRange(New Object() {"0 = ไม่เชื่อมโยงระบบบัญชี", "1 = เชื่อมโยงระบบบัญชี แบบที่ 1", "2 = เชื่อมโยงระบบบัญชี แบบที่ 2", "3 = เชื่อมโยงระบบบัญชี แบบที่ 3"})
        Me.ComboLinkaccount.Location = New System.Drawing.Point(262, 460)
        Me.ComboLinkaccount.Name = "ComboLinkaccount"
        Me.ComboLinkaccount.Size = New System.Drawing.Size(183, 21)
        Me.ComboLinkaccount.TabIndex = 59
        '
        'LbPointchg
        '
        Me.LbPointchg.AutoSize = True
        Me.LbPointchg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPointchg.Location = New System.Drawing.Point(483, 31)
        Me.LbPointchg.Name = "LbPointchg"
        Me.LbPointchg.Size = New System.Drawing.Size(150, 13)
        Me.LbPointchg.TabIndex = 60
        Me.LbPointchg.Text = "ยอดซื้อต่อ 1 คะแนน"
        '
        'TxtPointchg
        '
        Me.TxtPointchg.Location = New System.Drawing.Point(724, 28)
        Me.TxtPointchg.Name = "TxtPointchg"
        Me.TxtPointchg.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtPointchg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPointchg.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPointchg.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPointchg.Properties.EditFormat.FormatString = "n2"
        Me.TxtPointchg.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPointchg.Properties.Mask.EditMask = "n2"
        Me.TxtPointchg.Size = New System.Drawing.Size(183, 20)
        Me.TxtPointchg.TabIndex = 61
        '
        'LbPointmoney
        '
        Me.LbPointmoney.AutoSize = True
        Me.LbPointmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPointmoney.Location = New System.Drawing.Point(483, 57)
        Me.LbPointmoney.Name = "LbPointmoney"
        Me.LbPointmoney.Size = New System.Drawing.Size(150, 13)
        Me.LbPointmoney.TabIndex = 62
        Me.LbPointmoney.Text = "มูลค่าต่อ 1 คะแนน"
        '
        'TxtPointmoney
        '
        Me.TxtPointmoney.Location = New System.Drawing.Point(724, 54)
        Me.TxtPointmoney.Name = "TxtPointmoney"
        Me.TxtPointmoney.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtPointmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPointmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPointmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPointmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtPointmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPointmoney.Properties.Mask.EditMask = "n2"
        Me.TxtPointmoney.Size = New System.Drawing.Size(183, 20)
        Me.TxtPointmoney.TabIndex = 63
        '
        'LbCusdisplay
        '
        Me.LbCusdisplay.AutoSize = True
        Me.LbCusdisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCusdisplay.Location = New System.Drawing.Point(483, 84)
        Me.LbCusdisplay.Name = "LbCusdisplay"
        Me.LbCusdisplay.Size = New System.Drawing.Size(150, 13)
        Me.LbCusdisplay.TabIndex = 64
        Me.LbCusdisplay.Text = "จอแสดงผลลูกค้า"
        '
        'ComboCusdisplay
        '
        Me.ComboCusdisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCusdisplay.FormattingEnabled = True
        Me.ComboCusdisplay.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboCusdisplay.Location = New System.Drawing.Point(724, 81)
        Me.ComboCusdisplay.Name = "ComboCusdisplay"
        Me.ComboCusdisplay.Size = New System.Drawing.Size(183, 21)
        Me.ComboCusdisplay.TabIndex = 65
        '
        'LbCustomerIP
        '
        Me.LbCustomerIP.AutoSize = True
        Me.LbCustomerIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCustomerIP.Location = New System.Drawing.Point(483, 111)
        Me.LbCustomerIP.Name = "LbCustomerIP"
        Me.LbCustomerIP.Size = New System.Drawing.Size(150, 13)
        Me.LbCustomerIP.TabIndex = 66
        Me.LbCustomerIP.Text = "IP เครื่องจอแสดงผลลูกค้า"
        '
        'TxtIPAddr
        '
        Me.TxtIPAddr.Location = New System.Drawing.Point(724, 108)
        Me.TxtIPAddr.Name = "TxtIPAddr"
        Me.TxtIPAddr.Size = New System.Drawing.Size(183, 20)
        Me.TxtIPAddr.TabIndex = 67
        '
        'LbFormSize
        '
        Me.LbFormSize.AutoSize = True
        Me.LbFormSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbFormSize.Location = New System.Drawing.Point(483, 138)
        Me.LbFormSize.Name = "LbFormSize"
        Me.LbFormSize.Size = New System.Drawing.Size(150, 13)
        Me.LbFormSize.TabIndex = 68
        Me.LbFormSize.Text = "ขนาดหน้าจอ"
        '
        'ComboFormSize
        '
        Me.ComboFormSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFormSize.FormattingEnabled = True
        Me.ComboFormSize.Items.AddRange(New Object() {"ORG", "FHD"})
        Me.ComboFormSize.Location = New System.Drawing.Point(724, 135)
        Me.ComboFormSize.Name = "ComboFormSize"
        Me.ComboFormSize.Size = New System.Drawing.Size(183, 21)
        Me.ComboFormSize.TabIndex = 69
        '
        'LbCalcstocktotal
        '
        Me.LbCalcstocktotal.AutoSize = True
        Me.LbCalcstocktotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCalcstocktotal.Location = New System.Drawing.Point(483, 165)
        Me.LbCalcstocktotal.Name = "LbCalcstocktotal"
        Me.LbCalcstocktotal.Size = New System.Drawing.Size(150, 13)
        Me.LbCalcstocktotal.TabIndex = 70
        Me.LbCalcstocktotal.Text = "คำนวณสต๊อกรวม"
        '
        'ComboCalcstocktotal
        '
        Me.ComboCalcstocktotal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCalcstocktotal.FormattingEnabled = True
        Me.ComboCalcstocktotal.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboCalcstocktotal.Location = New System.Drawing.Point(724, 162)
        Me.ComboCalcstocktotal.Name = "ComboCalcstocktotal"
        Me.ComboCalcstocktotal.Size = New System.Drawing.Size(183, 21)
        Me.ComboCalcstocktotal.TabIndex = 71
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.LbPrintbilltype)
        Me.TabPage3.Controls.Add(Me.ComboPrintbilltype)
        Me.TabPage3.Controls.Add(Me.LbPrintbillpreview)
        Me.TabPage3.Controls.Add(Me.ComboPrintbillpreview)
        Me.TabPage3.Controls.Add(Me.LbBilltaxfile1)
        Me.TabPage3.Controls.Add(Me.TxtBilltaxfile1)
        Me.TabPage3.Controls.Add(Me.BtnSeekBilltaxfile1)
        Me.TabPage3.Controls.Add(Me.BtnDesignBilltaxfile1)
        Me.TabPage3.Controls.Add(Me.LbBilltaxfile2)
        Me.TabPage3.Controls.Add(Me.TxtBilltaxfile2)
        Me.TabPage3.Controls.Add(Me.BtnSeekBilltaxfile2)
        Me.TabPage3.Controls.Add(Me.BtnDesignBilltaxfile2)
        Me.TabPage3.Controls.Add(Me.LbBilltaxfile3)
        Me.TabPage3.Controls.Add(Me.TxtBilltaxfile3)
        Me.TabPage3.Controls.Add(Me.BtnSeekBilltaxfile3)
        Me.TabPage3.Controls.Add(Me.BtnDesignBilltaxfile3)
        Me.TabPage3.Controls.Add(Me.LbBilltaxfile4)
        Me.TabPage3.Controls.Add(Me.TxtBilltaxfile4)
        Me.TabPage3.Controls.Add(Me.BtnSeekBilltaxfile4)
        Me.TabPage3.Controls.Add(Me.BtnDesignBilltaxfile4)
        Me.TabPage3.Controls.Add(Me.LbBilltaxfile5)
        Me.TabPage3.Controls.Add(Me.TxtBilltaxfile5)
        Me.TabPage3.Controls.Add(Me.BtnSeekBilltaxfile5)
        Me.TabPage3.Controls.Add(Me.BtnDesignBilltaxfile5)
        Me.TabPage3.Controls.Add(Me.LbBilltmpfile1)
        Me.TabPage3.Controls.Add(Me.TxtBilltmpfile1)
        Me.TabPage3.Controls.Add(Me.BtnSeekBilltmpfile1)
        Me.TabPage3.Controls.Add(Me.BtnDesignBilltmpfile1)
        Me.TabPage3.Controls.Add(Me.LbBilltmpfile2)
        Me.TabPage3.Controls.Add(Me.TxtBilltmpfile2)
        Me.TabPage3.Controls.Add(Me.BtnSeekBilltmpfile2)
        Me.TabPage3.Controls.Add(Me.BtnDesignBilltmpfile2)
        Me.TabPage3.Controls.Add(Me.LbPOSPrintbilltype)
        Me.TabPage3.Controls.Add(Me.ComboPOSPrintbilltype)
        Me.TabPage3.Controls.Add(Me.LbPOSBilltaxfile)
        Me.TabPage3.Controls.Add(Me.TxtPOSBilltaxfile)
        Me.TabPage3.Controls.Add(Me.BtnSeekPOSBilltaxfile)
        Me.TabPage3.Controls.Add(Me.BtnDesignPOSBilltaxfile)
        Me.TabPage3.Controls.Add(Me.LbPOSBilltmpfile)
        Me.TabPage3.Controls.Add(Me.TxtPOSBilltmpfile)
        Me.TabPage3.Controls.Add(Me.BtnSeekPOSBilltmpfile)
        Me.TabPage3.Controls.Add(Me.BtnDesignPOSBilltmpfile)
        Me.TabPage3.Controls.Add(Me.LbPOSbilladv)
        Me.TabPage3.Controls.Add(Me.TxtPOSBilladv)
        Me.TabPage3.Controls.Add(Me.LbPOSPrintBillpreview)
        Me.TabPage3.Controls.Add(Me.ComboPOSPrintBillpreview)
        Me.TabPage3.Controls.Add(Me.LbPOSPrintnow)
        Me.TabPage3.Controls.Add(Me.ComboPOSPrintnow)
        Me.TabPage3.ImageIndex = 0
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(996, 519)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "การพิมพ์เอกสาร"
        '
        'LbPrintbilltype
        '
        Me.LbPrintbilltype.AutoSize = True
        Me.LbPrintbilltype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPrintbilltype.Location = New System.Drawing.Point(21, 29)
        Me.LbPrintbilltype.Name = "LbPrintbilltype"
        Me.LbPrintbilltype.Size = New System.Drawing.Size(150, 13)
        Me.LbPrintbilltype.TabIndex = 72
        Me.LbPrintbilltype.Text = "รูปแบบการพิมพ์บิล"
        '
        'ComboPrintbilltype
        '
        Me.ComboPrintbilltype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrintbilltype.FormattingEnabled = True
        Me.ComboPrintbilltype.Items.AddRange(New Object() {"1 = แบบฟอร์มของโปรแกรม", "2 = แบบฟอร์มที่กำหนดเอง"})
        Me.ComboPrintbilltype.Location = New System.Drawing.Point(322, 26)
        Me.ComboPrintbilltype.Name = "ComboPrintbilltype"
        Me.ComboPrintbilltype.Size = New System.Drawing.Size(157, 21)
        Me.ComboPrintbilltype.TabIndex = 73
        '
        'LbPrintbillpreview
        '
        Me.LbPrintbillpreview.AutoSize = True
        Me.LbPrintbillpreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPrintbillpreview.Location = New System.Drawing.Point(21, 55)
        Me.LbPrintbillpreview.Name = "LbPrintbillpreview"
        Me.LbPrintbillpreview.Size = New System.Drawing.Size(150, 13)
        Me.LbPrintbillpreview.TabIndex = 74
        Me.LbPrintbillpreview.Text = "แสดงตัวอย่างก่อนพิมพ์"
        '
        'ComboPrintbillpreview
        '
        Me.ComboPrintbillpreview.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrintbillpreview.FormattingEnabled = True
        Me.ComboPrintbillpreview.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboPrintbillpreview.Location = New System.Drawing.Point(322, 52)
        Me.ComboPrintbillpreview.Name = "ComboPrintbillpreview"
        Me.ComboPrintbillpreview.Size = New System.Drawing.Size(157, 21)
        Me.ComboPrintbillpreview.TabIndex = 75
        '
        'LbBilltaxfile1
        '
        Me.LbBilltaxfile1.AutoSize = True
        Me.LbBilltaxfile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBilltaxfile1.Location = New System.Drawing.Point(21, 81)
        Me.LbBilltaxfile1.Name = "LbBilltaxfile1"
        Me.LbBilltaxfile1.Size = New System.Drawing.Size(150, 13)
        Me.LbBilltaxfile1.TabIndex = 76
        Me.LbBilltaxfile1.Text = "ไฟล์บิลภาษี 1"
        '
        'TxtBilltaxfile1
        '
        Me.TxtBilltaxfile1.Location = New System.Drawing.Point(322, 78)
        Me.TxtBilltaxfile1.Name = "TxtBilltaxfile1"
        Me.TxtBilltaxfile1.Size = New System.Drawing.Size(442, 20)
        Me.TxtBilltaxfile1.TabIndex = 77
        '
        'BtnSeekBilltaxfile1
        '
        Me.BtnSeekBilltaxfile1.Image = CType(resources.GetObject("BtnSeekBilltaxfile1.Image"), System.Drawing.Image)
        Me.BtnSeekBilltaxfile1.Location = New System.Drawing.Point(772, 78)
        Me.BtnSeekBilltaxfile1.Name = "BtnSeekBilltaxfile1"
        Me.BtnSeekBilltaxfile1.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekBilltaxfile1.TabIndex = 78
        Me.ToolTip.SetToolTip(Me.BtnSeekBilltaxfile1, "เลือกไฟล์")
        Me.BtnSeekBilltaxfile1.UseVisualStyleBackColor = True
        '
        'BtnDesignBilltaxfile1
        '
        Me.BtnDesignBilltaxfile1.Image = CType(resources.GetObject("BtnDesignBilltaxfile1.Image"), System.Drawing.Image)
        Me.BtnDesignBilltaxfile1.Location = New System.Drawing.Point(805, 78)
        Me.BtnDesignBilltaxfile1.Name = "BtnDesignBilltaxfile1"
        Me.BtnDesignBilltaxfile1.Size = New System.Drawing.Size(30, 22)
        Me.BtnDesignBilltaxfile1.TabIndex = 79
        Me.ToolTip.SetToolTip(Me.BtnDesignBilltaxfile1, "ออกแบบฟอร์ม")
        Me.BtnDesignBilltaxfile1.UseVisualStyleBackColor = True
        '
        'LbBilltaxfile2
        '
        Me.LbBilltaxfile2.AutoSize = True
        Me.LbBilltaxfile2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBilltaxfile2.Location = New System.Drawing.Point(21, 107)
        Me.LbBilltaxfile2.Name = "LbBilltaxfile2"
        Me.LbBilltaxfile2.Size = New System.Drawing.Size(150, 13)
        Me.LbBilltaxfile2.TabIndex = 80
        Me.LbBilltaxfile2.Text = "ไฟล์บิลภาษี 2"
        '
        'TxtBilltaxfile2
        '
        Me.TxtBilltaxfile2.Location = New System.Drawing.Point(322, 104)
        Me.TxtBilltaxfile2.Name = "TxtBilltaxfile2"
        Me.TxtBilltaxfile2.Size = New System.Drawing.Size(442, 20)
        Me.TxtBilltaxfile2.TabIndex = 81
        '
        'BtnSeekBilltaxfile2
        '
        Me.BtnSeekBilltaxfile2.Image = CType(resources.GetObject("BtnSeekBilltaxfile2.Image"), System.Drawing.Image)
        Me.BtnSeekBilltaxfile2.Location = New System.Drawing.Point(772, 104)
        Me.BtnSeekBilltaxfile2.Name = "BtnSeekBilltaxfile2"
        Me.BtnSeekBilltaxfile2.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekBilltaxfile2.TabIndex = 82
        Me.ToolTip.SetToolTip(Me.BtnSeekBilltaxfile2, "เลือกไฟล์")
        Me.BtnSeekBilltaxfile2.UseVisualStyleBackColor = True
        '
        'BtnDesignBilltaxfile2
        '
        Me.BtnDesignBilltaxfile2.Image = CType(resources.GetObject("BtnDesignBilltaxfile2.Image"), System.Drawing.Image)
        Me.BtnDesignBilltaxfile2.Location = New System.Drawing.Point(805, 104)
        Me.BtnDesignBilltaxfile2.Name = "BtnDesignBilltaxfile2"
        Me.BtnDesignBilltaxfile2.Size = New System.Drawing.Size(30, 22)
        Me.BtnDesignBilltaxfile2.TabIndex = 83
        Me.ToolTip.SetToolTip(Me.BtnDesignBilltaxfile2, "ออกแบบฟอร์ม")
        Me.BtnDesignBilltaxfile2.UseVisualStyleBackColor = True
        '
        'LbBilltaxfile3
        '
        Me.LbBilltaxfile3.AutoSize = True
        Me.LbBilltaxfile3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBilltaxfile3.Location = New System.Drawing.Point(21, 133)
        Me.LbBilltaxfile3.Name = "LbBilltaxfile3"
        Me.LbBilltaxfile3.Size = New System.Drawing.Size(150, 13)
        Me.LbBilltaxfile3.TabIndex = 84
        Me.LbBilltaxfile3.Text = "ไฟล์บิลภาษี 3"
        '
        'TxtBilltaxfile3
        '
        Me.TxtBilltaxfile3.Location = New System.Drawing.Point(322, 130)
        Me.TxtBilltaxfile3.Name = "TxtBilltaxfile3"
        Me.TxtBilltaxfile3.Size = New System.Drawing.Size(442, 20)
        Me.TxtBilltaxfile3.TabIndex = 85
        '
        'BtnSeekBilltaxfile3
        '
        Me.BtnSeekBilltaxfile3.Image = CType(resources.GetObject("BtnSeekBilltaxfile3.Image"), System.Drawing.Image)
        Me.BtnSeekBilltaxfile3.Location = New System.Drawing.Point(772, 130)
        Me.BtnSeekBilltaxfile3.Name = "BtnSeekBilltaxfile3"
        Me.BtnSeekBilltaxfile3.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekBilltaxfile3.TabIndex = 86
        Me.ToolTip.SetToolTip(Me.BtnSeekBilltaxfile3, "เลือกไฟล์")
        Me.BtnSeekBilltaxfile3.UseVisualStyleBackColor = True
        '
        'BtnDesignBilltaxfile3
        '
        Me.BtnDesignBilltaxfile3.Image = CType(resources.GetObject("BtnDesignBilltaxfile3.Image"), System.Drawing.Image)
        Me.BtnDesignBilltaxfile3.Location = New System.Drawing.Point(805, 130)
        Me.BtnDesignBilltaxfile3.Name = "BtnDesignBilltaxfile3"
        Me.BtnDesignBilltaxfile3.Size = New System.Drawing.Size(30, 22)
        Me.BtnDesignBilltaxfile3.TabIndex = 87
        Me.ToolTip.SetToolTip(Me.BtnDesignBilltaxfile3, "ออกแบบฟอร์ม")
        Me.BtnDesignBilltaxfile3.UseVisualStyleBackColor = True
        '
        'LbBilltaxfile4
        '
        Me.LbBilltaxfile4.AutoSize = True
        Me.LbBilltaxfile4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBilltaxfile4.Location = New System.Drawing.Point(21, 159)
        Me.LbBilltaxfile4.Name = "LbBilltaxfile4"
        Me.LbBilltaxfile4.Size = New System.Drawing.Size(150, 13)
        Me.LbBilltaxfile4.TabIndex = 88
        Me.LbBilltaxfile4.Text = "ไฟล์บิลภาษี 4"
        '
        'TxtBilltaxfile4
        '
        Me.TxtBilltaxfile4.Location = New System.Drawing.Point(322, 156)
        Me.TxtBilltaxfile4.Name = "TxtBilltaxfile4"
        Me.TxtBilltaxfile4.Size = New System.Drawing.Size(442, 20)
        Me.TxtBilltaxfile4.TabIndex = 89
        '
        'BtnSeekBilltaxfile4
        '
        Me.BtnSeekBilltaxfile4.Image = CType(resources.GetObject("BtnSeekBilltaxfile4.Image"), System.Drawing.Image)
        Me.BtnSeekBilltaxfile4.Location = New System.Drawing.Point(772, 156)
        Me.BtnSeekBilltaxfile4.Name = "BtnSeekBilltaxfile4"
        Me.BtnSeekBilltaxfile4.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekBilltaxfile4.TabIndex = 90
        Me.ToolTip.SetToolTip(Me.BtnSeekBilltaxfile4, "เลือกไฟล์")
        Me.BtnSeekBilltaxfile4.UseVisualStyleBackColor = True
        '
        'BtnDesignBilltaxfile4
        '
        Me.BtnDesignBilltaxfile4.Image = CType(resources.GetObject("BtnDesignBilltaxfile4.Image"), System.Drawing.Image)
        Me.BtnDesignBilltaxfile4.Location = New System.Drawing.Point(805, 156)
        Me.BtnDesignBilltaxfile4.Name = "BtnDesignBilltaxfile4"
        Me.BtnDesignBilltaxfile4.Size = New System.Drawing.Size(30, 22)
        Me.BtnDesignBilltaxfile4.TabIndex = 91
        Me.ToolTip.SetToolTip(Me.BtnDesignBilltaxfile4, "ออกแบบฟอร์ม")
        Me.BtnDesignBilltaxfile4.UseVisualStyleBackColor = True
        '
        'LbBilltaxfile5
        '
        Me.LbBilltaxfile5.AutoSize = True
        Me.LbBilltaxfile5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBilltaxfile5.Location = New System.Drawing.Point(21, 185)
        Me.LbBilltaxfile5.Name = "LbBilltaxfile5"
        Me.LbBilltaxfile5.Size = New System.Drawing.Size(150, 13)
        Me.LbBilltaxfile5.TabIndex = 92
        Me.LbBilltaxfile5.Text = "ไฟล์บิลภาษี 5"
        '
        'TxtBilltaxfile5
        '
        Me.TxtBilltaxfile5.Location = New System.Drawing.Point(322, 182)
        Me.TxtBilltaxfile5.Name = "TxtBilltaxfile5"
        Me.TxtBilltaxfile5.Size = New System.Drawing.Size(442, 20)
        Me.TxtBilltaxfile5.TabIndex = 93
        '
        'BtnSeekBilltaxfile5
        '
        Me.BtnSeekBilltaxfile5.Image = CType(resources.GetObject("BtnSeekBilltaxfile5.Image"), System.Drawing.Image)
        Me.BtnSeekBilltaxfile5.Location = New System.Drawing.Point(772, 182)
        Me.BtnSeekBilltaxfile5.Name = "BtnSeekBilltaxfile5"
        Me.BtnSeekBilltaxfile5.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekBilltaxfile5.TabIndex = 94
        Me.ToolTip.SetToolTip(Me.BtnSeekBilltaxfile5, "เลือกไฟล์")
        Me.BtnSeekBilltaxfile5.UseVisualStyleBackColor = True
        '
        'BtnDesignBilltaxfile5
        '
        Me.BtnDesignBilltaxfile5.Image = CType(resources.GetObject("BtnDesignBilltaxfile5.Image"), System.Drawing.Image)
        Me.BtnDesignBilltaxfile5.Location = New System.Drawing.Point(805, 182)
        Me.BtnDesignBilltaxfile5.Name = "BtnDesignBilltaxfile5"
        Me.BtnDesignBilltaxfile5.Size = New System.Drawing.Size(30, 22)
        Me.BtnDesignBilltaxfile5.TabIndex = 95
        Me.ToolTip.SetToolTip(Me.BtnDesignBilltaxfile5, "ออกแบบฟอร์ม")
        Me.BtnDesignBilltaxfile5.UseVisualStyleBackColor = True
        '
        'LbBilltmpfile1
        '
        Me.LbBilltmpfile1.AutoSize = True
        Me.LbBilltmpfile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBilltmpfile1.Location = New System.Drawing.Point(21, 211)
        Me.LbBilltmpfile1.Name = "LbBilltmpfile1"
        Me.LbBilltmpfile1.Size = New System.Drawing.Size(150, 13)
        Me.LbBilltmpfile1.TabIndex = 96
        Me.LbBilltmpfile1.Text = "ไฟล์บิลชั่วคราว 1"
        '
        'TxtBilltmpfile1
        '
        Me.TxtBilltmpfile1.Location = New System.Drawing.Point(322, 208)
        Me.TxtBilltmpfile1.Name = "TxtBilltmpfile1"
        Me.TxtBilltmpfile1.Size = New System.Drawing.Size(442, 20)
        Me.TxtBilltmpfile1.TabIndex = 97
        '
        'BtnSeekBilltmpfile1
        '
        Me.BtnSeekBilltmpfile1.Image = CType(resources.GetObject("BtnSeekBilltmpfile1.Image"), System.Drawing.Image)
        Me.BtnSeekBilltmpfile1.Location = New System.Drawing.Point(772, 208)
        Me.BtnSeekBilltmpfile1.Name = "BtnSeekBilltmpfile1"
        Me.BtnSeekBilltmpfile1.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekBilltmpfile1.TabIndex = 98
        Me.ToolTip.SetToolTip(Me.BtnSeekBilltmpfile1, "เลือกไฟล์")
        Me.BtnSeekBilltmpfile1.UseVisualStyleBackColor = True
        '
        'BtnDesignBilltmpfile1
        '
        Me.BtnDesignBilltmpfile1.Image = CType(resources.GetObject("BtnDesignBilltmpfile1.Image"), System.Drawing.Image)
        Me.BtnDesignBilltmpfile1.Location = New System.Drawing.Point(805, 208)
        Me.BtnDesignBilltmpfile1.Name = "BtnDesignBilltmpfile1"
        Me.BtnDesignBilltmpfile1.Size = New System.Drawing.Size(30, 22)
        Me.BtnDesignBilltmpfile1.TabIndex = 99
        Me.ToolTip.SetToolTip(Me.BtnDesignBilltmpfile1, "ออกแบบฟอร์ม")
        Me.BtnDesignBilltmpfile1.UseVisualStyleBackColor = True
        '
        'LbBilltmpfile2
        '
        Me.LbBilltmpfile2.AutoSize = True
        Me.LbBilltmpfile2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBilltmpfile2.Location = New System.Drawing.Point(21, 237)
        Me.LbBilltmpfile2.Name = "LbBilltmpfile2"
        Me.LbBilltmpfile2.Size = New System.Drawing.Size(150, 13)
        Me.LbBilltmpfile2.TabIndex = 100
        Me.LbBilltmpfile2.Text = "ไฟล์บิลชั่วคราว 2"
        '
        'TxtBilltmpfile2
        '
        Me.TxtBilltmpfile2.Location = New System.Drawing.Point(322, 234)
        Me.TxtBilltmpfile2.Name = "TxtBilltmpfile2"
        Me.TxtBilltmpfile2.Size = New System.Drawing.Size(442, 20)
        Me.TxtBilltmpfile2.TabIndex = 101
        '
        'BtnSeekBilltmpfile2
        '
        Me.BtnSeekBilltmpfile2.Image = CType(resources.GetObject("BtnSeekBilltmpfile2.Image"), System.Drawing.Image)
        Me.BtnSeekBilltmpfile2.Location = New System.Drawing.Point(772, 234)
        Me.BtnSeekBilltmpfile2.Name = "BtnSeekBilltmpfile2"
        Me.BtnSeekBilltmpfile2.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekBilltmpfile2.TabIndex = 102
        Me.ToolTip.SetToolTip(Me.BtnSeekBilltmpfile2, "เลือกไฟล์")
        Me.BtnSeekBilltmpfile2.UseVisualStyleBackColor = True
        '
        'BtnDesignBilltmpfile2
        '
        Me.BtnDesignBilltmpfile2.Image = CType(resources.GetObject("BtnDesignBilltmpfile2.Image"), System.Drawing.Image)
        Me.BtnDesignBilltmpfile2.Location = New System.Drawing.Point(805, 234)
        Me.BtnDesignBilltmpfile2.Name = "BtnDesignBilltmpfile2"
        Me.BtnDesignBilltmpfile2.Size = New System.Drawing.Size(30, 22)
        Me.BtnDesignBilltmpfile2.TabIndex = 103
        Me.ToolTip.SetToolTip(Me.BtnDesignBilltmpfile2, "ออกแบบฟอร์ม")
        Me.BtnDesignBilltmpfile2.UseVisualStyleBackColor = True
        '
        'LbPOSPrintbilltype
        '
        Me.LbPOSPrintbilltype.AutoSize = True
        Me.LbPOSPrintbilltype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPOSPrintbilltype.Location = New System.Drawing.Point(21, 264)
        Me.LbPOSPrintbilltype.Name = "LbPOSPrintbilltype"
        Me.LbPOSPrintbilltype.Size = New System.Drawing.Size(150, 13)
        Me.LbPOSPrintbilltype.TabIndex = 104
        Me.LbPOSPrintbilltype.Text = "รูปแบบการพิมพ์บิล (POS)"
        '
        'ComboPOSPrintbilltype
        '
        Me.ComboPOSPrintbilltype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPOSPrintbilltype.FormattingEnabled = True
        Me.ComboPOSPrintbilltype.Items.AddRange(New Object() {"1 = ใบเสร็จแบบย่อ", "2 = ใบเสร็จแบบย่อ (ไม่เว้นขอบ)", "3 = แบบฟอร์มที่กำหนดเอง", "4 = แบบฟอร์มของโปรแกรม"})
        Me.ComboPOSPrintbilltype.Location = New System.Drawing.Point(322, 261)
        Me.ComboPOSPrintbilltype.Name = "ComboPOSPrintbilltype"
        Me.ComboPOSPrintbilltype.Size = New System.Drawing.Size(157, 21)
        Me.ComboPOSPrintbilltype.TabIndex = 105
        '
        'LbPOSBilltaxfile
        '
        Me.LbPOSBilltaxfile.AutoSize = True
        Me.LbPOSBilltaxfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPOSBilltaxfile.Location = New System.Drawing.Point(21, 290)
        Me.LbPOSBilltaxfile.Name = "LbPOSBilltaxfile"
        Me.LbPOSBilltaxfile.Size = New System.Drawing.Size(150, 13)
        Me.LbPOSBilltaxfile.TabIndex = 106
        Me.LbPOSBilltaxfile.Text = "ไฟล์บิลภาษี (POS)"
        '
        'TxtPOSBilltaxfile
        '
        Me.TxtPOSBilltaxfile.Location = New System.Drawing.Point(322, 287)
        Me.TxtPOSBilltaxfile.Name = "TxtPOSBilltaxfile"
        Me.TxtPOSBilltaxfile.Size = New System.Drawing.Size(442, 20)
        Me.TxtPOSBilltaxfile.TabIndex = 107
        '
        'BtnSeekPOSBilltaxfile
        '
        Me.BtnSeekPOSBilltaxfile.Image = CType(resources.GetObject("BtnSeekPOSBilltaxfile.Image"), System.Drawing.Image)
        Me.BtnSeekPOSBilltaxfile.Location = New System.Drawing.Point(772, 287)
        Me.BtnSeekPOSBilltaxfile.Name = "BtnSeekPOSBilltaxfile"
        Me.BtnSeekPOSBilltaxfile.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekPOSBilltaxfile.TabIndex = 108
        Me.ToolTip.SetToolTip(Me.BtnSeekPOSBilltaxfile, "เลือกไฟล์")
        Me.BtnSeekPOSBilltaxfile.UseVisualStyleBackColor = True
        '
        'BtnDesignPOSBilltaxfile
        '
        Me.BtnDesignPOSBilltaxfile.Image = CType(resources.GetObject("BtnDesignPOSBilltaxfile.Image"), System.Drawing.Image)
        Me.BtnDesignPOSBilltaxfile.Location = New System.Drawing.Point(805, 287)
        Me.BtnDesignPOSBilltaxfile.Name = "BtnDesignPOSBilltaxfile"
        Me.BtnDesignPOSBilltaxfile.Size = New System.Drawing.Size(30, 22)
        Me.BtnDesignPOSBilltaxfile.TabIndex = 109
        Me.ToolTip.SetToolTip(Me.BtnDesignPOSBilltaxfile, "ออกแบบฟอร์ม")
        Me.BtnDesignPOSBilltaxfile.UseVisualStyleBackColor = True
        '
        'LbPOSBilltmpfile
        '
        Me.LbPOSBilltmpfile.AutoSize = True
        Me.LbPOSBilltmpfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPOSBilltmpfile.Location = New System.Drawing.Point(21, 316)
        Me.LbPOSBilltmpfile.Name = "LbPOSBilltmpfile"
        Me.LbPOSBilltmpfile.Size = New System.Drawing.Size(150, 13)
        Me.LbPOSBilltmpfile.TabIndex = 110
        Me.LbPOSBilltmpfile.Text = "ไฟล์บิลชั่วคราว (POS)"
        '
        'TxtPOSBilltmpfile
        '
        Me.TxtPOSBilltmpfile.Location = New System.Drawing.Point(322, 313)
        Me.TxtPOSBilltmpfile.Name = "TxtPOSBilltmpfile"
        Me.TxtPOSBilltmpfile.Size = New System.Drawing.Size(442, 20)
        Me.TxtPOSBilltmpfile.TabIndex = 111
        '
        'BtnSeekPOSBilltmpfile
        '
        Me.BtnSeekPOSBilltmpfile.Image = CType(resources.GetObject("BtnSeekPOSBilltmpfile.Image"), System.Drawing.Image)
        Me.BtnSeekPOSBilltmpfile.Location = New System.Drawing.Point(772, 313)
        Me.BtnSeekPOSBilltmpfile.Name = "BtnSeekPOSBilltmpfile"
        Me.BtnSeekPOSBilltmpfile.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekPOSBilltmpfile.TabIndex = 112
        Me.ToolTip.SetToolTip(Me.BtnSeekPOSBilltmpfile, "เลือกไฟล์")
        Me.BtnSeekPOSBilltmpfile.UseVisualStyleBackColor = True
        '
        'BtnDesignPOSBilltmpfile
        '
        Me.BtnDesignPOSBilltmpfile.Image = CType(resources.GetObject("BtnDesignPOSBilltmpfile.Image"), System.Drawing.Image)
        Me.BtnDesignPOSBilltmpfile.Location = New System.Drawing.Point(805, 313)
        Me.BtnDesignPOSBilltmpfile.Name = "BtnDesignPOSBilltmpfile"
        Me.BtnDesignPOSBilltmpfile.Size = New System.Drawing.Size(30, 22)
        Me.BtnDesignPOSBilltmpfile.TabIndex = 113
        Me.ToolTip.SetToolTip(Me.BtnDesignPOSBilltmpfile, "ออกแบบฟอร์ม")
        Me.BtnDesignPOSBilltmpfile.UseVisualStyleBackColor = True
        '
        'LbPOSbilladv
        '
        Me.LbPOSbilladv.AutoSize = True
        Me.LbPOSbilladv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPOSbilladv.Location = New System.Drawing.Point(21, 342)
        Me.LbPOSbilladv.Name = "LbPOSbilladv"
        Me.LbPOSbilladv.Size = New System.Drawing.Size(150, 13)
        Me.LbPOSbilladv.TabIndex = 114
        Me.LbPOSbilladv.Text = "ข้อความท้ายบิล (POS)"
        '
        'TxtPOSBilladv
        '
        Me.TxtPOSBilladv.Location = New System.Drawing.Point(322, 339)
        Me.TxtPOSBilladv.Name = "TxtPOSBilladv"
        Me.TxtPOSBilladv.Size = New System.Drawing.Size(442, 20)
        Me.TxtPOSBilladv.TabIndex = 115
        '
        'LbPOSPrintBillpreview
        '
        Me.LbPOSPrintBillpreview.AutoSize = True
        Me.LbPOSPrintBillpreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPOSPrintBillpreview.Location = New System.Drawing.Point(21, 368)
        Me.LbPOSPrintBillpreview.Name = "LbPOSPrintBillpreview"
        Me.LbPOSPrintBillpreview.Size = New System.Drawing.Size(150, 13)
        Me.LbPOSPrintBillpreview.TabIndex = 116
        Me.LbPOSPrintBillpreview.Text = "แสดงตัวอย่างก่อนพิมพ์ (POS)"
        '
        'ComboPOSPrintBillpreview
        '
        Me.ComboPOSPrintBillpreview.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPOSPrintBillpreview.FormattingEnabled = True
        Me.ComboPOSPrintBillpreview.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboPOSPrintBillpreview.Location = New System.Drawing.Point(322, 365)
        Me.ComboPOSPrintBillpreview.Name = "ComboPOSPrintBillpreview"
        Me.ComboPOSPrintBillpreview.Size = New System.Drawing.Size(157, 21)
        Me.ComboPOSPrintBillpreview.TabIndex = 117
        '
        'LbPOSPrintnow
        '
        Me.LbPOSPrintnow.AutoSize = True
        Me.LbPOSPrintnow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPOSPrintnow.Location = New System.Drawing.Point(21, 394)
        Me.LbPOSPrintnow.Name = "LbPOSPrintnow"
        Me.LbPOSPrintnow.Size = New System.Drawing.Size(150, 13)
        Me.LbPOSPrintnow.TabIndex = 118
        Me.LbPOSPrintnow.Text = "พิมพ์บิลทันที (POS)"
        '
        'ComboPOSPrintnow
        '
        Me.ComboPOSPrintnow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPOSPrintnow.FormattingEnabled = True
        Me.ComboPOSPrintnow.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboPOSPrintnow.Location = New System.Drawing.Point(322, 391)
        Me.ComboPOSPrintnow.Name = "ComboPOSPrintnow"
        Me.ComboPOSPrintnow.Size = New System.Drawing.Size(157, 21)
        Me.ComboPOSPrintnow.TabIndex = 119
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.LbDigitalscale)
        Me.TabPage4.Controls.Add(Me.TxtDigitalscale)
        Me.TabPage4.Controls.Add(Me.LbDigitalstcode)
        Me.TabPage4.Controls.Add(Me.ComboDigitalstcode)
        Me.TabPage4.Controls.Add(Me.LbDigitalprice)
        Me.TabPage4.Controls.Add(Me.ComboDigitalprice)
        Me.TabPage4.ImageIndex = 0
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(996, 519)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "เครื่องชั่งดิจิตอล"
        '
        'LbDigitalscale
        '
        Me.LbDigitalscale.AutoSize = True
        Me.LbDigitalscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDigitalscale.Location = New System.Drawing.Point(21, 31)
        Me.LbDigitalscale.Name = "LbDigitalscale"
        Me.LbDigitalscale.Size = New System.Drawing.Size(150, 13)
        Me.LbDigitalscale.TabIndex = 120
        Me.LbDigitalscale.Text = "รหัสนำหน้าบาร์โค้ดเครื่องชั่ง"
        '
        'TxtDigitalscale
        '
        Me.TxtDigitalscale.Location = New System.Drawing.Point(262, 28)
        Me.TxtDigitalscale.Name = "TxtDigitalscale"
        Me.TxtDigitalscale.Size = New System.Drawing.Size(183, 20)
        Me.TxtDigitalscale.TabIndex = 121
        '
        'LbDigitalstcode
        '
        Me.LbDigitalstcode.AutoSize = True
        Me.LbDigitalstcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDigitalstcode.Location = New System.Drawing.Point(21, 58)
        Me.LbDigitalstcode.Name = "LbDigitalstcode"
        Me.LbDigitalstcode.Size = New System.Drawing.Size(150, 13)
        Me.LbDigitalstcode.TabIndex = 122
        Me.LbDigitalstcode.Text = "จำนวนหลักรหัสสินค้า"
        '
        'ComboDigitalstcode
        '
        Me.ComboDigitalstcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDigitalstcode.FormattingEnabled = True
        Me.ComboDigitalstcode.Items.AddRange(New Object() {"4", "5", "6"})
        Me.ComboDigitalstcode.Location = New System.Drawing.Point(262, 55)
        Me.ComboDigitalstcode.Name = "ComboDigitalstcode"
        Me.ComboDigitalstcode.Size = New System.Drawing.Size(183, 21)
        Me.ComboDigitalstcode.TabIndex = 123
        '
        'LbDigitalprice
        '
        Me.LbDigitalprice.AutoSize = True
        Me.LbDigitalprice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDigitalprice.Location = New System.Drawing.Point(21, 85)
        Me.LbDigitalprice.Name = "LbDigitalprice"
        Me.LbDigitalprice.Size = New System.Drawing.Size(150, 13)
        Me.LbDigitalprice.TabIndex = 124
        Me.LbDigitalprice.Text = "จำนวนหลักราคา"
        '
        'ComboDigitalprice
        '
        Me.ComboDigitalprice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDigitalprice.FormattingEnabled = True
        Me.ComboDigitalprice.Items.AddRange(New Object() {"6", "5", "4"})
        Me.ComboDigitalprice.Location = New System.Drawing.Point(262, 82)
        Me.ComboDigitalprice.Name = "ComboDigitalprice"
        Me.ComboDigitalprice.Size = New System.Drawing.Size(183, 21)
        Me.ComboDigitalprice.TabIndex = 125
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "Company.png")
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        '
        'Frm_company
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 577)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_company"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ข้อมูลบริษัท"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtLogclear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPointchg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPointmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTransday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTransday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
