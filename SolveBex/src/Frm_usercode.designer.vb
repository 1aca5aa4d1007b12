Partial Class Frm_usercode
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_usercode))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.TxtPasswords = New System.Windows.Forms.TextBox()
        Me.LbPasswords = New System.Windows.Forms.Label()
        Me.LbDepart = New System.Windows.Forms.Label()
        Me.TxtDepart = New System.Windows.Forms.TextBox()
        Me.ComboPrguser = New System.Windows.Forms.ComboBox()
        Me.LbPrguser = New System.Windows.Forms.Label()
        Me.Picture = New System.Windows.Forms.PictureBox()
        Me.TxtUsermail = New System.Windows.Forms.TextBox()
        Me.LbUsermail = New System.Windows.Forms.Label()
        Me.TxtUseraddr2 = New System.Windows.Forms.TextBox()
        Me.TxtPositions = New System.Windows.Forms.TextBox()
        Me.LbPosition = New System.Windows.Forms.Label()
        Me.TxtUseraddr1 = New System.Windows.Forms.TextBox()
        Me.LbUseraddr1 = New System.Windows.Forms.Label()
        Me.TxtUsernickname = New System.Windows.Forms.TextBox()
        Me.LbUsernickname = New System.Windows.Forms.Label()
        Me.TxtUsername = New System.Windows.Forms.TextBox()
        Me.LbUsername = New System.Windows.Forms.Label()
        Me.LbUsercode = New System.Windows.Forms.Label()
        Me.LbUsertitle = New System.Windows.Forms.Label()
        Me.TxtUsercode = New System.Windows.Forms.TextBox()
        Me.TxtUsertitle = New System.Windows.Forms.TextBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbUsertel = New System.Windows.Forms.Label()
        Me.TxtUsertel = New System.Windows.Forms.TextBox()
        Me.TxtUserfax = New System.Windows.Forms.TextBox()
        Me.LbUserfax = New System.Windows.Forms.Label()
        Me.TxtUserwebsite = New System.Windows.Forms.TextBox()
        Me.LbUserwebsite = New System.Windows.Forms.Label()
        Me.BtnRemovePicture = New System.Windows.Forms.Button()
        Me.BtnAddPicture = New System.Windows.Forms.Button()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnWebcam = New System.Windows.Forms.Button()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekUsercode = New System.Windows.Forms.Button()
        Me.TxtSeekUsercode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekUsercode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekUsercode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Usercode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Usertitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Username = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.ToolStrip.SuspendLayout()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekUsercode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekUsercode, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TxtPasswords
        '
        Me.TxtPasswords.Location = New System.Drawing.Point(529, 225)
        Me.TxtPasswords.MaxLength = 30
        Me.TxtPasswords.Name = "TxtPasswords"
        Me.TxtPasswords.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPasswords.Size = New System.Drawing.Size(239, 20)
        Me.TxtPasswords.TabIndex = 13
        '
        'LbPasswords
        '
        Me.LbPasswords.AutoSize = True
        Me.LbPasswords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPasswords.Location = New System.Drawing.Point(447, 228)
        Me.LbPasswords.Name = "LbPasswords"
        Me.LbPasswords.Size = New System.Drawing.Size(46, 13)
        Me.LbPasswords.TabIndex = 228
        Me.LbPasswords.Text = "รหัสผ่าน"
        Me.LbPasswords.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbDepart
        '
        Me.LbDepart.AutoSize = True
        Me.LbDepart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDepart.Location = New System.Drawing.Point(12, 98)
        Me.LbDepart.Name = "LbDepart"
        Me.LbDepart.Size = New System.Drawing.Size(37, 13)
        Me.LbDepart.TabIndex = 227
        Me.LbDepart.Text = "แผนก"
        '
        'TxtDepart
        '
        Me.TxtDepart.Location = New System.Drawing.Point(108, 95)
        Me.TxtDepart.MaxLength = 150
        Me.TxtDepart.Name = "TxtDepart"
        Me.TxtDepart.Size = New System.Drawing.Size(185, 20)
        Me.TxtDepart.TabIndex = 4
        '
        'ComboPrguser
        '
        Me.ComboPrguser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrguser.FormattingEnabled = True
        Me.ComboPrguser.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboPrguser.Location = New System.Drawing.Point(109, 225)
        Me.ComboPrguser.Name = "ComboPrguser"
        Me.ComboPrguser.Size = New System.Drawing.Size(288, 21)
        Me.ComboPrguser.TabIndex = 12
        '
        'LbPrguser
        '
        Me.LbPrguser.AutoSize = True
        Me.LbPrguser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPrguser.Location = New System.Drawing.Point(12, 228)
        Me.LbPrguser.Name = "LbPrguser"
        Me.LbPrguser.Size = New System.Drawing.Size(57, 13)
        Me.LbPrguser.TabIndex = 224
        Me.LbPrguser.Text = "สิทธิ์ใช้งาน"
        '
        'Picture
        '
        Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture.Location = New System.Drawing.Point(787, 15)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(201, 204)
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture.TabIndex = 223
        Me.Picture.TabStop = False
        '
        'TxtUsermail
        '
        Me.TxtUsermail.Location = New System.Drawing.Point(108, 199)
        Me.TxtUsermail.MaxLength = 200
        Me.TxtUsermail.Name = "TxtUsermail"
        Me.TxtUsermail.Size = New System.Drawing.Size(289, 20)
        Me.TxtUsermail.TabIndex = 10
        '
        'LbUsermail
        '
        Me.LbUsermail.AutoSize = True
        Me.LbUsermail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUsermail.Location = New System.Drawing.Point(12, 202)
        Me.LbUsermail.Name = "LbUsermail"
        Me.LbUsermail.Size = New System.Drawing.Size(36, 13)
        Me.LbUsermail.TabIndex = 222
        Me.LbUsermail.Text = "E-Mail"
        '
        'TxtUseraddr2
        '
        Me.TxtUseraddr2.Location = New System.Drawing.Point(108, 147)
        Me.TxtUseraddr2.MaxLength = 200
        Me.TxtUseraddr2.Name = "TxtUseraddr2"
        Me.TxtUseraddr2.Size = New System.Drawing.Size(660, 20)
        Me.TxtUseraddr2.TabIndex = 7
        '
        'TxtPositions
        '
        Me.TxtPositions.Location = New System.Drawing.Point(391, 95)
        Me.TxtPositions.MaxLength = 150
        Me.TxtPositions.Name = "TxtPositions"
        Me.TxtPositions.Size = New System.Drawing.Size(377, 20)
        Me.TxtPositions.TabIndex = 5
        '
        'LbPosition
        '
        Me.LbPosition.AutoSize = True
        Me.LbPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPosition.Location = New System.Drawing.Point(332, 98)
        Me.LbPosition.Name = "LbPosition"
        Me.LbPosition.Size = New System.Drawing.Size(47, 13)
        Me.LbPosition.TabIndex = 219
        Me.LbPosition.Text = "ตำแหน่ง"
        Me.LbPosition.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUseraddr1
        '
        Me.TxtUseraddr1.Location = New System.Drawing.Point(108, 121)
        Me.TxtUseraddr1.MaxLength = 200
        Me.TxtUseraddr1.Name = "TxtUseraddr1"
        Me.TxtUseraddr1.Size = New System.Drawing.Size(660, 20)
        Me.TxtUseraddr1.TabIndex = 6
        '
        'LbUseraddr1
        '
        Me.LbUseraddr1.AutoSize = True
        Me.LbUseraddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUseraddr1.Location = New System.Drawing.Point(12, 124)
        Me.LbUseraddr1.Name = "LbUseraddr1"
        Me.LbUseraddr1.Size = New System.Drawing.Size(27, 13)
        Me.LbUseraddr1.TabIndex = 218
        Me.LbUseraddr1.Text = "ที่อยู่"
        '
        'TxtUsernickname
        '
        Me.TxtUsernickname.Location = New System.Drawing.Point(108, 69)
        Me.TxtUsernickname.MaxLength = 100
        Me.TxtUsernickname.Name = "TxtUsernickname"
        Me.TxtUsernickname.Size = New System.Drawing.Size(185, 20)
        Me.TxtUsernickname.TabIndex = 3
        '
        'LbUsernickname
        '
        Me.LbUsernickname.AutoSize = True
        Me.LbUsernickname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUsernickname.Location = New System.Drawing.Point(12, 72)
        Me.LbUsernickname.Name = "LbUsernickname"
        Me.LbUsernickname.Size = New System.Drawing.Size(39, 13)
        Me.LbUsernickname.TabIndex = 217
        Me.LbUsernickname.Text = "ชื่อเล่น"
        '
        'TxtUsername
        '
        Me.TxtUsername.AcceptsReturn = True
        Me.TxtUsername.Location = New System.Drawing.Point(391, 43)
        Me.TxtUsername.MaxLength = 100
        Me.TxtUsername.Name = "TxtUsername"
        Me.TxtUsername.Size = New System.Drawing.Size(377, 20)
        Me.TxtUsername.TabIndex = 2
        '
        'LbUsername
        '
        Me.LbUsername.AutoSize = True
        Me.LbUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUsername.Location = New System.Drawing.Point(332, 46)
        Me.LbUsername.Name = "LbUsername"
        Me.LbUsername.Size = New System.Drawing.Size(20, 13)
        Me.LbUsername.TabIndex = 216
        Me.LbUsername.Text = "ชื่อ"
        Me.LbUsername.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbUsercode
        '
        Me.LbUsercode.AutoSize = True
        Me.LbUsercode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUsercode.Location = New System.Drawing.Point(12, 19)
        Me.LbUsercode.Name = "LbUsercode"
        Me.LbUsercode.Size = New System.Drawing.Size(64, 13)
        Me.LbUsercode.TabIndex = 214
        Me.LbUsercode.Text = "รหัสผู้ใช้งาน"
        '
        'LbUsertitle
        '
        Me.LbUsertitle.AutoSize = True
        Me.LbUsertitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUsertitle.Location = New System.Drawing.Point(12, 46)
        Me.LbUsertitle.Name = "LbUsertitle"
        Me.LbUsertitle.Size = New System.Drawing.Size(65, 13)
        Me.LbUsertitle.TabIndex = 215
        Me.LbUsertitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtUsercode
        '
        Me.TxtUsercode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUsercode.Location = New System.Drawing.Point(108, 17)
        Me.TxtUsercode.MaxLength = 30
        Me.TxtUsercode.Name = "TxtUsercode"
        Me.TxtUsercode.Size = New System.Drawing.Size(185, 20)
        Me.TxtUsercode.TabIndex = 0
        '
        'TxtUsertitle
        '
        Me.TxtUsertitle.Location = New System.Drawing.Point(108, 43)
        Me.TxtUsertitle.MaxLength = 50
        Me.TxtUsertitle.Name = "TxtUsertitle"
        Me.TxtUsertitle.Size = New System.Drawing.Size(185, 20)
        Me.TxtUsertitle.TabIndex = 1
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(299, 15)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 281
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.ToolTip.SetToolTip(Me.BtnRundoc, "Running Doc No.")
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(332, 15)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 230
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbUsertel
        '
        Me.LbUsertel.AutoSize = True
        Me.LbUsertel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUsertel.Location = New System.Drawing.Point(12, 176)
        Me.LbUsertel.Name = "LbUsertel"
        Me.LbUsertel.Size = New System.Drawing.Size(48, 13)
        Me.LbUsertel.TabIndex = 231
        Me.LbUsertel.Text = "โทรศัพท์"
        '
        'TxtUsertel
        '
        Me.TxtUsertel.Location = New System.Drawing.Point(108, 173)
        Me.TxtUsertel.MaxLength = 200
        Me.TxtUsertel.Name = "TxtUsertel"
        Me.TxtUsertel.Size = New System.Drawing.Size(289, 20)
        Me.TxtUsertel.TabIndex = 8
        '
        'TxtUserfax
        '
        Me.TxtUserfax.Location = New System.Drawing.Point(529, 173)
        Me.TxtUserfax.MaxLength = 200
        Me.TxtUserfax.Name = "TxtUserfax"
        Me.TxtUserfax.Size = New System.Drawing.Size(238, 20)
        Me.TxtUserfax.TabIndex = 9
        '
        'LbUserfax
        '
        Me.LbUserfax.AutoSize = True
        Me.LbUserfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUserfax.Location = New System.Drawing.Point(447, 176)
        Me.LbUserfax.Name = "LbUserfax"
        Me.LbUserfax.Size = New System.Drawing.Size(37, 13)
        Me.LbUserfax.TabIndex = 234
        Me.LbUserfax.Text = "แฟกซ์"
        Me.LbUserfax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUserwebsite
        '
        Me.TxtUserwebsite.Location = New System.Drawing.Point(529, 199)
        Me.TxtUserwebsite.MaxLength = 200
        Me.TxtUserwebsite.Name = "TxtUserwebsite"
        Me.TxtUserwebsite.Size = New System.Drawing.Size(238, 20)
        Me.TxtUserwebsite.TabIndex = 11
        '
        'LbUserwebsite
        '
        Me.LbUserwebsite.AutoSize = True
        Me.LbUserwebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUserwebsite.Location = New System.Drawing.Point(447, 202)
        Me.LbUserwebsite.Name = "LbUserwebsite"
        Me.LbUserwebsite.Size = New System.Drawing.Size(46, 13)
        Me.LbUserwebsite.TabIndex = 236
        Me.LbUserwebsite.Text = "Website"
        '
        'BtnRemovePicture
        '
        Me.BtnRemovePicture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemovePicture.ForeColor = System.Drawing.Color.Black
        Me.BtnRemovePicture.Image = CType(resources.GetObject("BtnRemovePicture.Image"), System.Drawing.Image)
        Me.BtnRemovePicture.Location = New System.Drawing.Point(926, 225)
        Me.BtnRemovePicture.Name = "BtnRemovePicture"
        Me.BtnRemovePicture.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemovePicture.TabIndex = 238
        Me.BtnRemovePicture.TabStop = False
        Me.BtnRemovePicture.UseVisualStyleBackColor = True
        '
        'BtnAddPicture
        '
        Me.BtnAddPicture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddPicture.ForeColor = System.Drawing.Color.Black
        Me.BtnAddPicture.Image = CType(resources.GetObject("BtnAddPicture.Image"), System.Drawing.Image)
        Me.BtnAddPicture.Location = New System.Drawing.Point(893, 225)
        Me.BtnAddPicture.Name = "BtnAddPicture"
        Me.BtnAddPicture.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddPicture.TabIndex = 237
        Me.BtnAddPicture.TabStop = False
        Me.BtnAddPicture.UseVisualStyleBackColor = True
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
        Me.TabControl.TabIndex = 239
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.BtnWebcam)
        Me.TabPage1.Controls.Add(Me.TxtUserwebsite)
        Me.TabPage1.Controls.Add(Me.BtnRemovePicture)
        Me.TabPage1.Controls.Add(Me.TxtUsertitle)
        Me.TabPage1.Controls.Add(Me.BtnAddPicture)
        Me.TabPage1.Controls.Add(Me.TxtUsercode)
        Me.TabPage1.Controls.Add(Me.LbUserwebsite)
        Me.TabPage1.Controls.Add(Me.LbUsertitle)
        Me.TabPage1.Controls.Add(Me.LbUsercode)
        Me.TabPage1.Controls.Add(Me.LbUserfax)
        Me.TabPage1.Controls.Add(Me.LbUsername)
        Me.TabPage1.Controls.Add(Me.TxtUserfax)
        Me.TabPage1.Controls.Add(Me.TxtUsername)
        Me.TabPage1.Controls.Add(Me.TxtUsertel)
        Me.TabPage1.Controls.Add(Me.LbUsernickname)
        Me.TabPage1.Controls.Add(Me.LbUsertel)
        Me.TabPage1.Controls.Add(Me.TxtUsernickname)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.LbUseraddr1)
        Me.TabPage1.Controls.Add(Me.TxtPasswords)
        Me.TabPage1.Controls.Add(Me.TxtUseraddr1)
        Me.TabPage1.Controls.Add(Me.LbPasswords)
        Me.TabPage1.Controls.Add(Me.LbPosition)
        Me.TabPage1.Controls.Add(Me.LbDepart)
        Me.TabPage1.Controls.Add(Me.TxtPositions)
        Me.TabPage1.Controls.Add(Me.TxtDepart)
        Me.TabPage1.Controls.Add(Me.TxtUseraddr2)
        Me.TabPage1.Controls.Add(Me.ComboPrguser)
        Me.TabPage1.Controls.Add(Me.LbUsermail)
        Me.TabPage1.Controls.Add(Me.LbPrguser)
        Me.TabPage1.Controls.Add(Me.TxtUsermail)
        Me.TabPage1.Controls.Add(Me.Picture)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "รายละเอียดผู้ใช้งานโปรแกรม"
        '
        'BtnWebcam
        '
        Me.BtnWebcam.Image = CType(resources.GetObject("BtnWebcam.Image"), System.Drawing.Image)
        Me.BtnWebcam.Location = New System.Drawing.Point(959, 225)
        Me.BtnWebcam.Name = "BtnWebcam"
        Me.BtnWebcam.Size = New System.Drawing.Size(27, 23)
        Me.BtnWebcam.TabIndex = 239
        Me.BtnWebcam.TabStop = False
        Me.BtnWebcam.UseVisualStyleBackColor = True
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
        Me.TabControlFHD.TabIndex = 240
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekUsercode)
        Me.TabPage4.Controls.Add(Me.TxtSeekUsercode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekUsercode)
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
        'BtnSeekUsercode
        '
        Me.BtnSeekUsercode.Image = CType(resources.GetObject("BtnSeekUsercode.Image"), System.Drawing.Image)
        Me.BtnSeekUsercode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekUsercode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekUsercode.Name = "BtnSeekUsercode"
        Me.BtnSeekUsercode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekUsercode.TabIndex = 116
        Me.BtnSeekUsercode.Text = "ค้น (F7)"
        Me.BtnSeekUsercode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekUsercode.UseVisualStyleBackColor = True
        '
        'TxtSeekUsercode
        '
        Me.TxtSeekUsercode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekUsercode.MaxLength = 200
        Me.TxtSeekUsercode.Name = "TxtSeekUsercode"
        Me.TxtSeekUsercode.Size = New System.Drawing.Size(461, 20)
        Me.TxtSeekUsercode.TabIndex = 115
        '
        'GridControlSeekUsercode
        '
        Me.GridControlSeekUsercode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekUsercode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekUsercode.MainView = Me.GridViewSeekUsercode
        Me.GridControlSeekUsercode.Name = "GridControlSeekUsercode"
        Me.GridControlSeekUsercode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekUsercode.TabIndex = 114
        Me.GridControlSeekUsercode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekUsercode})
        '
        'GridViewSeekUsercode
        '
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekUsercode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekUsercode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekUsercode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekUsercode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekUsercode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekUsercode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekUsercode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekUsercode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekUsercode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekUsercode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekUsercode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekUsercode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekUsercode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekUsercode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekUsercode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekUsercode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekUsercode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekUsercode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekUsercode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekUsercode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekUsercode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekUsercode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekUsercode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekUsercode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekUsercode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Usercode, Me.Usertitle, Me.Username})
        Me.GridViewSeekUsercode.GridControl = Me.GridControlSeekUsercode
        Me.GridViewSeekUsercode.Name = "GridViewSeekUsercode"
        Me.GridViewSeekUsercode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekUsercode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekUsercode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekUsercode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekUsercode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekUsercode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekUsercode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekUsercode.OptionsView.ShowIndicator = False
        Me.GridViewSeekUsercode.PaintStyleName = "Office2003"
        '
        'Usercode
        '
        Me.Usercode.Caption = "รหัสผู้ใช้งาน"
        Me.Usercode.FieldName = "Usercode"
        Me.Usercode.Name = "Usercode"
        Me.Usercode.OptionsColumn.AllowEdit = False
        Me.Usercode.OptionsColumn.AllowFocus = False
        Me.Usercode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Usercode.OptionsFilter.AllowAutoFilter = False
        Me.Usercode.OptionsFilter.AllowFilter = False
        Me.Usercode.Visible = True
        Me.Usercode.VisibleIndex = 0
        Me.Usercode.Width = 155
        '
        'Usertitle
        '
        Me.Usertitle.Caption = "คำนำหน้าชื่อ"
        Me.Usertitle.FieldName = "Usertitle"
        Me.Usertitle.Name = "Usertitle"
        Me.Usertitle.OptionsColumn.AllowEdit = False
        Me.Usertitle.OptionsColumn.AllowFocus = False
        Me.Usertitle.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Usertitle.OptionsFilter.AllowAutoFilter = False
        Me.Usertitle.OptionsFilter.AllowFilter = False
        Me.Usertitle.Visible = True
        Me.Usertitle.VisibleIndex = 1
        Me.Usertitle.Width = 111
        '
        'Username
        '
        Me.Username.Caption = "ชื่อ"
        Me.Username.FieldName = "Username"
        Me.Username.Name = "Username"
        Me.Username.OptionsColumn.AllowEdit = False
        Me.Username.OptionsColumn.AllowFocus = False
        Me.Username.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Username.OptionsFilter.AllowAutoFilter = False
        Me.Username.OptionsFilter.AllowFilter = False
        Me.Username.Visible = True
        Me.Username.VisibleIndex = 2
        Me.Username.Width = 447
        '
        'BtnCleartext
        '
        Me.BtnCleartext.Image = CType(resources.GetObject("BtnCleartext.Image"), System.Drawing.Image)
        Me.BtnCleartext.Location = New System.Drawing.Point(611, 13)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 124
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
        '
        'Frm_usercode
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
        Me.Name = "Frm_usercode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสผู้ใช้งานโปรแกรม"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekUsercode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekUsercode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
