Partial Class Frm_arcode
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_arcode))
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
        Me.TxtArcode = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.LbArname = New System.Windows.Forms.Label()
        Me.TxtArname = New System.Windows.Forms.TextBox()
        Me.LbAraddr = New System.Windows.Forms.Label()
        Me.TxtAraddr1 = New System.Windows.Forms.TextBox()
        Me.TxtAraddr2 = New System.Windows.Forms.TextBox()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.TxtArcomments = New System.Windows.Forms.TextBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Arphonetype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpArphonetype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Arphoneno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arphoneext = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabArcode = New System.Windows.Forms.TabPage()
        Me.BtnSmartCard = New System.Windows.Forms.Button()
        Me.BtnSeekAcccode = New System.Windows.Forms.Button()
        Me.TxtAcccode = New System.Windows.Forms.TextBox()
        Me.LbAcccode = New System.Windows.Forms.Label()
        Me.LbArbranchcode = New System.Windows.Forms.Label()
        Me.LbArtaxid = New System.Windows.Forms.Label()
        Me.TxtArbranchcode = New System.Windows.Forms.TextBox()
        Me.TxtArtaxid = New System.Windows.Forms.TextBox()
        Me.BtnWebcam = New System.Windows.Forms.Button()
        Me.ComboArmember = New System.Windows.Forms.ComboBox()
        Me.LbArmember = New System.Windows.Forms.Label()
        Me.TxtArcreditday = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtArcreditmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbArcreditday = New System.Windows.Forms.Label()
        Me.LbArcreditmoney = New System.Windows.Forms.Label()
        Me.BtnClearImg = New System.Windows.Forms.Button()
        Me.BtnOpenFile = New System.Windows.Forms.Button()
        Me.BtnCopy = New System.Windows.Forms.Button()
        Me.ComboArlevel = New System.Windows.Forms.ComboBox()
        Me.LbArlevel = New System.Windows.Forms.Label()
        Me.ComboArpricetype = New System.Windows.Forms.ComboBox()
        Me.LbArpricetype = New System.Windows.Forms.Label()
        Me.ComboArsex = New System.Windows.Forms.ComboBox()
        Me.LbArsex = New System.Windows.Forms.Label()
        Me.TxtArbirthday = New System.Windows.Forms.MaskedTextBox()
        Me.LbArbirthday = New System.Windows.Forms.Label()
        Me.TxtArwebsite = New System.Windows.Forms.TextBox()
        Me.TxtAremail = New System.Windows.Forms.TextBox()
        Me.LbArwebsite = New System.Windows.Forms.Label()
        Me.LbAremail = New System.Windows.Forms.Label()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.Picture = New System.Windows.Forms.PictureBox()
        Me.ComboArgroupcode = New System.Windows.Forms.ComboBox()
        Me.LbArgroupcode = New System.Windows.Forms.Label()
        Me.LbArdocaddr = New System.Windows.Forms.Label()
        Me.TxtArdocaddr1 = New System.Windows.Forms.TextBox()
        Me.TxtArdocaddr2 = New System.Windows.Forms.TextBox()
        Me.LbArcallname = New System.Windows.Forms.Label()
        Me.TxtArcallname = New System.Windows.Forms.TextBox()
        Me.TxtArtitle = New System.Windows.Forms.TextBox()
        Me.LbArtitle = New System.Windows.Forms.Label()
        Me.TabArcontact = New System.Windows.Forms.TabPage()
        Me.BtnRemovecontact = New System.Windows.Forms.Button()
        Me.BtnAddcontact = New System.Windows.Forms.Button()
        Me.GridControlContact = New DevExpress.XtraGrid.GridControl()
        Me.GridViewContact = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Arcontacttitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arcontactname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arcontactposition = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arcontactbirthday = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpArcontactbirthday = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Arcontacttel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arcontactmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabArmap = New System.Windows.Forms.TabPage()
        Me.BtnOpenWeb = New System.Windows.Forms.Button()
        Me.BtnSeekMap = New System.Windows.Forms.Button()
        Me.LbLongitude = New System.Windows.Forms.Label()
        Me.LbLatitude = New System.Windows.Forms.Label()
        Me.TxtLongitude = New System.Windows.Forms.TextBox()
        Me.TxtLatitude = New System.Windows.Forms.TextBox()
        Me.WebBrowser = New System.Windows.Forms.WebBrowser()
        Me.TabArmember = New System.Windows.Forms.TabPage()
        Me.TxtMembercondition2 = New System.Windows.Forms.TextBox()
        Me.TxtMembercondition1 = New System.Windows.Forms.TextBox()
        Me.TxtScorecondition = New DevExpress.XtraEditors.CalcEdit()
        Me.ComboKeepscore = New System.Windows.Forms.ComboBox()
        Me.TxtMemberendday = New DevExpress.XtraEditors.DateEdit()
        Me.TxtMemberbeginday = New DevExpress.XtraEditors.DateEdit()
        Me.TxtMemberscore = New DevExpress.XtraEditors.CalcEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPromotioncode = New System.Windows.Forms.TextBox()
        Me.BtnSeekPromotioncode = New System.Windows.Forms.Button()
        Me.TxtPromotiondes = New System.Windows.Forms.TextBox()
        Me.LbPromotiondes = New System.Windows.Forms.Label()
        Me.LbPromotioncode = New System.Windows.Forms.Label()
        Me.TabArdoclink = New System.Windows.Forms.TabPage()
        Me.BtnOpenlinkfile = New System.Windows.Forms.Button()
        Me.BtnRemovedoclink = New System.Windows.Forms.Button()
        Me.BtnAdddoclink = New System.Windows.Forms.Button()
        Me.GridControlArdoclink = New DevExpress.XtraGrid.GridControl()
        Me.GridViewArdoclink = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Ardoclinkitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Ardoclinkday = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpArdoclinkday = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.Ardoclinkdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Ardoclinkpath = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpArdoclinkpath = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemComboBox3 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.PrintForm = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.TimerSmartcard = New System.Windows.Forms.Timer(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekarcode = New System.Windows.Forms.Button()
        Me.TxtSeekarcode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekarcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekarcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Arcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit19 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit20 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit21 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit22 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit23 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit24 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpArphonetype, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabArcode.SuspendLayout()
        CType(Me.TxtArcreditday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtArcreditmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabArcontact.SuspendLayout()
        CType(Me.GridControlContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpArcontactbirthday, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabArmap.SuspendLayout()
        Me.TabArmember.SuspendLayout()
        CType(Me.TxtScorecondition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMemberendday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMemberendday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMemberbeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMemberbeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMemberscore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabArdoclink.SuspendLayout()
        CType(Me.GridControlArdoclink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewArdoclink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpArdoclinkday, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpArdoclinkday.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpArdoclinkpath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekarcode, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TxtArcode
        '
        Me.TxtArcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcode.Location = New System.Drawing.Point(93, 16)
        Me.TxtArcode.MaxLength = 30
        Me.TxtArcode.Name = "TxtArcode"
        Me.TxtArcode.Size = New System.Drawing.Size(183, 20)
        Me.TxtArcode.TabIndex = 0
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(318, 14)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 3
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.Location = New System.Drawing.Point(12, 19)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(51, 13)
        Me.LbArcode.TabIndex = 69
        Me.LbArcode.Text = "รหัสลูกค้า"
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(285, 14)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 2
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'LbArname
        '
        Me.LbArname.AutoSize = True
        Me.LbArname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArname.Location = New System.Drawing.Point(315, 46)
        Me.LbArname.Name = "LbArname"
        Me.LbArname.Size = New System.Drawing.Size(20, 13)
        Me.LbArname.TabIndex = 73
        Me.LbArname.Text = "ชื่อ"
        '
        'TxtArname
        '
        Me.TxtArname.Location = New System.Drawing.Point(397, 43)
        Me.TxtArname.MaxLength = 150
        Me.TxtArname.Name = "TxtArname"
        Me.TxtArname.Size = New System.Drawing.Size(333, 20)
        Me.TxtArname.TabIndex = 2
        '
        'LbAraddr
        '
        Me.LbAraddr.AutoSize = True
        Me.LbAraddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAraddr.Location = New System.Drawing.Point(12, 98)
        Me.LbAraddr.Name = "LbAraddr"
        Me.LbAraddr.Size = New System.Drawing.Size(74, 13)
        Me.LbAraddr.TabIndex = 75
        Me.LbAraddr.Text = "ที่อยู่ที่ติดต่อได้"
        '
        'TxtAraddr1
        '
        Me.TxtAraddr1.Location = New System.Drawing.Point(93, 95)
        Me.TxtAraddr1.MaxLength = 100
        Me.TxtAraddr1.Name = "TxtAraddr1"
        Me.TxtAraddr1.Size = New System.Drawing.Size(293, 20)
        Me.TxtAraddr1.TabIndex = 5
        '
        'TxtAraddr2
        '
        Me.TxtAraddr2.Location = New System.Drawing.Point(397, 95)
        Me.TxtAraddr2.MaxLength = 100
        Me.TxtAraddr2.Name = "TxtAraddr2"
        Me.TxtAraddr2.Size = New System.Drawing.Size(333, 20)
        Me.TxtAraddr2.TabIndex = 6
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(12, 308)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 80
        Me.LbComments.Text = "หมายเหตุ"
        '
        'TxtArcomments
        '
        Me.TxtArcomments.Location = New System.Drawing.Point(93, 305)
        Me.TxtArcomments.MaxLength = 255
        Me.TxtArcomments.Name = "TxtArcomments"
        Me.TxtArcomments.Size = New System.Drawing.Size(637, 20)
        Me.TxtArcomments.TabIndex = 21
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(12, 338)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpArphonetype})
        Me.GridControl.Size = New System.Drawing.Size(974, 408)
        Me.GridControl.TabIndex = 22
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Arphonetype, Me.Arphoneno, Me.Arphoneext})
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
        'Arphonetype
        '
        Me.Arphonetype.Caption = "ชนิดหมายเลข"
        Me.Arphonetype.ColumnEdit = Me.RpArphonetype
        Me.Arphonetype.FieldName = "Arphonetype"
        Me.Arphonetype.Name = "Arphonetype"
        Me.Arphonetype.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arphonetype.OptionsFilter.AllowAutoFilter = False
        Me.Arphonetype.OptionsFilter.AllowFilter = False
        Me.Arphonetype.Visible = True
        Me.Arphonetype.VisibleIndex = 0
        Me.Arphonetype.Width = 204
        '
        'RpArphonetype
        '
        Me.RpArphonetype.AutoHeight = False
        Me.RpArphonetype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpArphonetype.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RpArphonetype.Name = "RpArphonetype"
        '
        'Arphoneno
        '
        Me.Arphoneno.Caption = "หมายเลขโทรศัพท์"
        Me.Arphoneno.FieldName = "Arphoneno"
        Me.Arphoneno.Name = "Arphoneno"
        Me.Arphoneno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arphoneno.OptionsFilter.AllowAutoFilter = False
        Me.Arphoneno.OptionsFilter.AllowFilter = False
        Me.Arphoneno.Visible = True
        Me.Arphoneno.VisibleIndex = 1
        Me.Arphoneno.Width = 397
        '
        'Arphoneext
        '
        Me.Arphoneext.Caption = "เบอร์ต่อ"
        Me.Arphoneext.FieldName = "Arphoneext"
        Me.Arphoneext.Name = "Arphoneext"
        Me.Arphoneext.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arphoneext.OptionsFilter.AllowAutoFilter = False
        Me.Arphoneext.OptionsFilter.AllowFilter = False
        Me.Arphoneext.Visible = True
        Me.Arphoneext.VisibleIndex = 2
        Me.Arphoneext.Width = 235
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(45, 752)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 88
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(12, 752)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 87
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabArcode)
        Me.TabControl.Controls.Add(Me.TabArcontact)
        Me.TabControl.Controls.Add(Me.TabArmap)
        Me.TabControl.Controls.Add(Me.TabArmember)
        Me.TabControl.Controls.Add(Me.TabArdoclink)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 810)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'TabArcode
        '
        Me.TabArcode.BackColor = System.Drawing.SystemColors.Control
        Me.TabArcode.Controls.Add(Me.BtnSmartCard)
        Me.TabArcode.Controls.Add(Me.BtnSeekAcccode)
        Me.TabArcode.Controls.Add(Me.TxtAcccode)
        Me.TabArcode.Controls.Add(Me.LbAcccode)
        Me.TabArcode.Controls.Add(Me.LbArbranchcode)
        Me.TabArcode.Controls.Add(Me.LbArtaxid)
        Me.TabArcode.Controls.Add(Me.TxtArbranchcode)
        Me.TabArcode.Controls.Add(Me.TxtArtaxid)
        Me.TabArcode.Controls.Add(Me.BtnWebcam)
        Me.TabArcode.Controls.Add(Me.ComboArmember)
        Me.TabArcode.Controls.Add(Me.LbArmember)
        Me.TabArcode.Controls.Add(Me.TxtArcreditday)
        Me.TabArcode.Controls.Add(Me.TxtArcreditmoney)
        Me.TabArcode.Controls.Add(Me.LbArcreditday)
        Me.TabArcode.Controls.Add(Me.LbArcreditmoney)
        Me.TabArcode.Controls.Add(Me.BtnClearImg)
        Me.TabArcode.Controls.Add(Me.BtnOpenFile)
        Me.TabArcode.Controls.Add(Me.BtnCopy)
        Me.TabArcode.Controls.Add(Me.ComboArlevel)
        Me.TabArcode.Controls.Add(Me.LbArlevel)
        Me.TabArcode.Controls.Add(Me.ComboArpricetype)
        Me.TabArcode.Controls.Add(Me.LbArpricetype)
        Me.TabArcode.Controls.Add(Me.ComboArsex)
        Me.TabArcode.Controls.Add(Me.LbArsex)
        Me.TabArcode.Controls.Add(Me.TxtArbirthday)
        Me.TabArcode.Controls.Add(Me.LbArbirthday)
        Me.TabArcode.Controls.Add(Me.TxtArwebsite)
        Me.TabArcode.Controls.Add(Me.TxtAremail)
        Me.TabArcode.Controls.Add(Me.LbArwebsite)
        Me.TabArcode.Controls.Add(Me.LbAremail)
        Me.TabArcode.Controls.Add(Me.BtnRefresh)
        Me.TabArcode.Controls.Add(Me.Picture)
        Me.TabArcode.Controls.Add(Me.ComboArgroupcode)
        Me.TabArcode.Controls.Add(Me.LbArgroupcode)
        Me.TabArcode.Controls.Add(Me.LbArdocaddr)
        Me.TabArcode.Controls.Add(Me.TxtArdocaddr1)
        Me.TabArcode.Controls.Add(Me.TxtArdocaddr2)
        Me.TabArcode.Controls.Add(Me.LbArcallname)
        Me.TabArcode.Controls.Add(Me.TxtArcallname)
        Me.TabArcode.Controls.Add(Me.TxtArtitle)
        Me.TabArcode.Controls.Add(Me.LbArtitle)
        Me.TabArcode.Controls.Add(Me.TxtArcode)
        Me.TabArcode.Controls.Add(Me.BtnRemoveItem)
        Me.TabArcode.Controls.Add(Me.LbArcode)
        Me.TabArcode.Controls.Add(Me.BtnAddItem)
        Me.TabArcode.Controls.Add(Me.BtnSeek)
        Me.TabArcode.Controls.Add(Me.BtnRundoc)
        Me.TabArcode.Controls.Add(Me.LbArname)
        Me.TabArcode.Controls.Add(Me.TxtArname)
        Me.TabArcode.Controls.Add(Me.LbAraddr)
        Me.TabArcode.Controls.Add(Me.GridControl)
        Me.TabArcode.Controls.Add(Me.TxtAraddr1)
        Me.TabArcode.Controls.Add(Me.TxtArcomments)
        Me.TabArcode.Controls.Add(Me.TxtAraddr2)
        Me.TabArcode.Controls.Add(Me.LbComments)
        Me.TabArcode.ImageIndex = 0
        Me.TabArcode.Location = New System.Drawing.Point(4, 23)
        Me.TabArcode.Name = "TabArcode"
        Me.TabArcode.Padding = New System.Windows.Forms.Padding(3)
        Me.TabArcode.Size = New System.Drawing.Size(996, 783)
        Me.TabArcode.TabIndex = 0
        Me.TabArcode.Text = "รายละเอียดลูกค้า"
        '
        'BtnSmartCard
        '
        Me.BtnSmartCard.Image = CType(resources.GetObject("BtnSmartCard.Image"), System.Drawing.Image)
        Me.BtnSmartCard.Location = New System.Drawing.Point(860, 302)
        Me.BtnSmartCard.Name = "BtnSmartCard"
        Me.BtnSmartCard.Size = New System.Drawing.Size(27, 23)
        Me.BtnSmartCard.TabIndex = 232
        Me.BtnSmartCard.TabStop = False
        Me.BtnSmartCard.UseVisualStyleBackColor = True
        '
        'BtnSeekAcccode
        '
        Me.BtnSeekAcccode.Image = CType(resources.GetObject("BtnSeekAcccode.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode.Location = New System.Drawing.Point(703, 279)
        Me.BtnSeekAcccode.Name = "BtnSeekAcccode"
        Me.BtnSeekAcccode.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode.TabIndex = 173
        Me.BtnSeekAcccode.TabStop = False
        Me.BtnSeekAcccode.UseVisualStyleBackColor = True
        '
        'TxtAcccode
        '
        Me.TxtAcccode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAcccode.Location = New System.Drawing.Point(492, 281)
        Me.TxtAcccode.MaxLength = 30
        Me.TxtAcccode.Name = "TxtAcccode"
        Me.TxtAcccode.Size = New System.Drawing.Size(205, 20)
        Me.TxtAcccode.TabIndex = 20
        '
        'LbAcccode
        '
        Me.LbAcccode.AutoSize = True
        Me.LbAcccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAcccode.Location = New System.Drawing.Point(394, 283)
        Me.LbAcccode.Name = "LbAcccode"
        Me.LbAcccode.Size = New System.Drawing.Size(47, 13)
        Me.LbAcccode.TabIndex = 172
        Me.LbAcccode.Text = "เลขบัญชี"
        '
        'LbArbranchcode
        '
        Me.LbArbranchcode.AutoSize = True
        Me.LbArbranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArbranchcode.Location = New System.Drawing.Point(394, 176)
        Me.LbArbranchcode.Name = "LbArbranchcode"
        Me.LbArbranchcode.Size = New System.Drawing.Size(48, 13)
        Me.LbArbranchcode.TabIndex = 125
        Me.LbArbranchcode.Text = "รหัสสาขา"
        '
        'LbArtaxid
        '
        Me.LbArtaxid.AutoSize = True
        Me.LbArtaxid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtaxid.Location = New System.Drawing.Point(12, 176)
        Me.LbArtaxid.Name = "LbArtaxid"
        Me.LbArtaxid.Size = New System.Drawing.Size(66, 13)
        Me.LbArtaxid.TabIndex = 124
        Me.LbArtaxid.Text = "เลขประจำตัว"
        '
        'TxtArbranchcode
        '
        Me.TxtArbranchcode.Location = New System.Drawing.Point(492, 174)
        Me.TxtArbranchcode.MaxLength = 30
        Me.TxtArbranchcode.Name = "TxtArbranchcode"
        Me.TxtArbranchcode.Size = New System.Drawing.Size(238, 20)
        Me.TxtArbranchcode.TabIndex = 12
        '
        'TxtArtaxid
        '
        Me.TxtArtaxid.Location = New System.Drawing.Point(93, 173)
        Me.TxtArtaxid.MaxLength = 30
        Me.TxtArtaxid.Name = "TxtArtaxid"
        Me.TxtArtaxid.Size = New System.Drawing.Size(183, 20)
        Me.TxtArtaxid.TabIndex = 11
        '
        'BtnWebcam
        '
        Me.BtnWebcam.Image = CType(resources.GetObject("BtnWebcam.Image"), System.Drawing.Image)
        Me.BtnWebcam.Location = New System.Drawing.Point(959, 302)
        Me.BtnWebcam.Name = "BtnWebcam"
        Me.BtnWebcam.Size = New System.Drawing.Size(27, 23)
        Me.BtnWebcam.TabIndex = 121
        Me.BtnWebcam.TabStop = False
        Me.BtnWebcam.UseVisualStyleBackColor = True
        '
        'ComboArmember
        '
        Me.ComboArmember.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArmember.FormattingEnabled = True
        Me.ComboArmember.Items.AddRange(New Object() {"N = ไม่เป็นสมาชิก", "Y = เป็นสมาชิก"})
        Me.ComboArmember.Location = New System.Drawing.Point(93, 278)
        Me.ComboArmember.Name = "ComboArmember"
        Me.ComboArmember.Size = New System.Drawing.Size(183, 21)
        Me.ComboArmember.TabIndex = 19
        '
        'LbArmember
        '
        Me.LbArmember.AutoSize = True
        Me.LbArmember.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArmember.Location = New System.Drawing.Point(12, 280)
        Me.LbArmember.Name = "LbArmember"
        Me.LbArmember.Size = New System.Drawing.Size(70, 13)
        Me.LbArmember.TabIndex = 119
        Me.LbArmember.Text = "สถานะสมาชิก"
        '
        'TxtArcreditday
        '
        Me.TxtArcreditday.Location = New System.Drawing.Point(492, 253)
        Me.TxtArcreditday.Name = "TxtArcreditday"
        Me.TxtArcreditday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtArcreditday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtArcreditday.Properties.DisplayFormat.FormatString = "n0"
        Me.TxtArcreditday.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcreditday.Properties.EditFormat.FormatString = "n0"
        Me.TxtArcreditday.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcreditday.Properties.Mask.EditMask = "n0"
        Me.TxtArcreditday.Size = New System.Drawing.Size(238, 20)
        Me.TxtArcreditday.TabIndex = 18
        '
        'TxtArcreditmoney
        '
        Me.TxtArcreditmoney.Location = New System.Drawing.Point(93, 252)
        Me.TxtArcreditmoney.Name = "TxtArcreditmoney"
        Me.TxtArcreditmoney.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtArcreditmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtArcreditmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtArcreditmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcreditmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtArcreditmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcreditmoney.Properties.Mask.EditMask = "n2"
        Me.TxtArcreditmoney.Size = New System.Drawing.Size(183, 20)
        Me.TxtArcreditmoney.TabIndex = 17
        '
        'LbArcreditday
        '
        Me.LbArcreditday.AutoSize = True
        Me.LbArcreditday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcreditday.Location = New System.Drawing.Point(394, 255)
        Me.LbArcreditday.Name = "LbArcreditday"
        Me.LbArcreditday.Size = New System.Drawing.Size(86, 13)
        Me.LbArcreditday.TabIndex = 118
        Me.LbArcreditday.Text = "จำนวนวันเครดิต"
        '
        'LbArcreditmoney
        '
        Me.LbArcreditmoney.AutoSize = True
        Me.LbArcreditmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcreditmoney.Location = New System.Drawing.Point(12, 255)
        Me.LbArcreditmoney.Name = "LbArcreditmoney"
        Me.LbArcreditmoney.Size = New System.Drawing.Size(68, 13)
        Me.LbArcreditmoney.TabIndex = 117
        Me.LbArcreditmoney.Text = "วงเงินเครดิต"
        '
        'BtnClearImg
        '
        Me.BtnClearImg.Image = CType(resources.GetObject("BtnClearImg.Image"), System.Drawing.Image)
        Me.BtnClearImg.Location = New System.Drawing.Point(926, 302)
        Me.BtnClearImg.Name = "BtnClearImg"
        Me.BtnClearImg.Size = New System.Drawing.Size(27, 23)
        Me.BtnClearImg.TabIndex = 116
        Me.BtnClearImg.TabStop = False
        Me.BtnClearImg.UseVisualStyleBackColor = True
        '
        'BtnOpenFile
        '
        Me.BtnOpenFile.Image = CType(resources.GetObject("BtnOpenFile.Image"), System.Drawing.Image)
        Me.BtnOpenFile.Location = New System.Drawing.Point(893, 302)
        Me.BtnOpenFile.Name = "BtnOpenFile"
        Me.BtnOpenFile.Size = New System.Drawing.Size(27, 23)
        Me.BtnOpenFile.TabIndex = 115
        Me.BtnOpenFile.TabStop = False
        Me.BtnOpenFile.UseVisualStyleBackColor = True
        '
        'BtnCopy
        '
        Me.BtnCopy.Image = CType(resources.GetObject("BtnCopy.Image"), System.Drawing.Image)
        Me.BtnCopy.Location = New System.Drawing.Point(736, 120)
        Me.BtnCopy.Name = "BtnCopy"
        Me.BtnCopy.Size = New System.Drawing.Size(27, 23)
        Me.BtnCopy.TabIndex = 114
        Me.BtnCopy.TabStop = False
        Me.BtnCopy.UseVisualStyleBackColor = True
        '
        'ComboArlevel
        '
        Me.ComboArlevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArlevel.FormattingEnabled = True
        Me.ComboArlevel.Items.AddRange(New Object() {"A = ดีมาก", "B = ดี", "C = ปานกลาง", "D = พอใช้", "E = แย่", "F = Black list"})
        Me.ComboArlevel.Location = New System.Drawing.Point(492, 226)
        Me.ComboArlevel.Name = "ComboArlevel"
        Me.ComboArlevel.Size = New System.Drawing.Size(238, 21)
        Me.ComboArlevel.TabIndex = 16
        '
        'LbArlevel
        '
        Me.LbArlevel.AutoSize = True
        Me.LbArlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArlevel.Location = New System.Drawing.Point(394, 228)
        Me.LbArlevel.Name = "LbArlevel"
        Me.LbArlevel.Size = New System.Drawing.Size(57, 13)
        Me.LbArlevel.TabIndex = 112
        Me.LbArlevel.Text = "ระดับลูกค้า"
        '
        'ComboArpricetype
        '
        Me.ComboArpricetype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArpricetype.FormattingEnabled = True
        Me.ComboArpricetype.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "L"})
        Me.ComboArpricetype.Location = New System.Drawing.Point(93, 225)
        Me.ComboArpricetype.Name = "ComboArpricetype"
        Me.ComboArpricetype.Size = New System.Drawing.Size(183, 21)
        Me.ComboArpricetype.TabIndex = 15
        '
        'LbArpricetype
        '
        Me.LbArpricetype.AutoSize = True
        Me.LbArpricetype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArpricetype.Location = New System.Drawing.Point(12, 228)
        Me.LbArpricetype.Name = "LbArpricetype"
        Me.LbArpricetype.Size = New System.Drawing.Size(50, 13)
        Me.LbArpricetype.TabIndex = 110
        Me.LbArpricetype.Text = "ราคาที่ใช้"
        '
        'ComboArsex
        '
        Me.ComboArsex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArsex.FormattingEnabled = True
        Me.ComboArsex.Items.AddRange(New Object() {"N = ไม่ระบุ", "M = ชาย", "F = หญิง"})
        Me.ComboArsex.Location = New System.Drawing.Point(492, 200)
        Me.ComboArsex.Name = "ComboArsex"
        Me.ComboArsex.Size = New System.Drawing.Size(238, 21)
        Me.ComboArsex.TabIndex = 14
        '
        'LbArsex
        '
        Me.LbArsex.AutoSize = True
        Me.LbArsex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArsex.Location = New System.Drawing.Point(394, 202)
        Me.LbArsex.Name = "LbArsex"
        Me.LbArsex.Size = New System.Drawing.Size(28, 13)
        Me.LbArsex.TabIndex = 107
        Me.LbArsex.Text = "เพศ"
        '
        'TxtArbirthday
        '
        Me.TxtArbirthday.Location = New System.Drawing.Point(93, 199)
        Me.TxtArbirthday.Mask = "00/00/0000"
        Me.TxtArbirthday.Name = "TxtArbirthday"
        Me.TxtArbirthday.Size = New System.Drawing.Size(183, 20)
        Me.TxtArbirthday.TabIndex = 13
        Me.TxtArbirthday.ValidatingType = GetType(Date)
        '
        'LbArbirthday
        '
        Me.LbArbirthday.AutoSize = True
        Me.LbArbirthday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArbirthday.Location = New System.Drawing.Point(12, 202)
        Me.LbArbirthday.Name = "LbArbirthday"
        Me.LbArbirthday.Size = New System.Drawing.Size(40, 13)
        Me.LbArbirthday.TabIndex = 105
        Me.LbArbirthday.Text = "วันเกิด"
        '
        'TxtArwebsite
        '
        Me.TxtArwebsite.Location = New System.Drawing.Point(492, 148)
        Me.TxtArwebsite.MaxLength = 150
        Me.TxtArwebsite.Name = "TxtArwebsite"
        Me.TxtArwebsite.Size = New System.Drawing.Size(238, 20)
        Me.TxtArwebsite.TabIndex = 10
        '
        'TxtAremail
        '
        Me.TxtAremail.Location = New System.Drawing.Point(93, 147)
        Me.TxtAremail.MaxLength = 150
        Me.TxtAremail.Name = "TxtAremail"
        Me.TxtAremail.Size = New System.Drawing.Size(293, 20)
        Me.TxtAremail.TabIndex = 9
        '
        'LbArwebsite
        '
        Me.LbArwebsite.AutoSize = True
        Me.LbArwebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArwebsite.Location = New System.Drawing.Point(394, 150)
        Me.LbArwebsite.Name = "LbArwebsite"
        Me.LbArwebsite.Size = New System.Drawing.Size(48, 13)
        Me.LbArwebsite.TabIndex = 102
        Me.LbArwebsite.Text = "WebSite"
        '
        'LbAremail
        '
        Me.LbAremail.AutoSize = True
        Me.LbAremail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAremail.Location = New System.Drawing.Point(12, 150)
        Me.LbAremail.Name = "LbAremail"
        Me.LbAremail.Size = New System.Drawing.Size(36, 13)
        Me.LbAremail.TabIndex = 101
        Me.LbAremail.Text = "E-Mail"
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Image = CType(resources.GetObject("BtnRefresh.Image"), System.Drawing.Image)
        Me.BtnRefresh.Location = New System.Drawing.Point(736, 67)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefresh.TabIndex = 100
        Me.BtnRefresh.TabStop = False
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'Picture
        '
        Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture.Location = New System.Drawing.Point(771, 42)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(217, 254)
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture.TabIndex = 99
        Me.Picture.TabStop = False
        '
        'ComboArgroupcode
        '
        Me.ComboArgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArgroupcode.FormattingEnabled = True
        Me.ComboArgroupcode.Location = New System.Drawing.Point(397, 68)
        Me.ComboArgroupcode.Name = "ComboArgroupcode"
        Me.ComboArgroupcode.Size = New System.Drawing.Size(333, 21)
        Me.ComboArgroupcode.TabIndex = 4
        '
        'LbArgroupcode
        '
        Me.LbArgroupcode.AutoSize = True
        Me.LbArgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArgroupcode.Location = New System.Drawing.Point(315, 72)
        Me.LbArgroupcode.Name = "LbArgroupcode"
        Me.LbArgroupcode.Size = New System.Drawing.Size(71, 13)
        Me.LbArgroupcode.TabIndex = 97
        Me.LbArgroupcode.Text = "รหัสกลุ่มลูกค้า"
        '
        'LbArdocaddr
        '
        Me.LbArdocaddr.AutoSize = True
        Me.LbArdocaddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArdocaddr.Location = New System.Drawing.Point(12, 124)
        Me.LbArdocaddr.Name = "LbArdocaddr"
        Me.LbArdocaddr.Size = New System.Drawing.Size(77, 13)
        Me.LbArdocaddr.TabIndex = 95
        Me.LbArdocaddr.Text = "ที่อยู่จัดส่งสินค้า"
        '
        'TxtArdocaddr1
        '
        Me.TxtArdocaddr1.Location = New System.Drawing.Point(93, 121)
        Me.TxtArdocaddr1.MaxLength = 100
        Me.TxtArdocaddr1.Name = "TxtArdocaddr1"
        Me.TxtArdocaddr1.Size = New System.Drawing.Size(293, 20)
        Me.TxtArdocaddr1.TabIndex = 7
        '
        'TxtArdocaddr2
        '
        Me.TxtArdocaddr2.Location = New System.Drawing.Point(397, 122)
        Me.TxtArdocaddr2.MaxLength = 100
        Me.TxtArdocaddr2.Name = "TxtArdocaddr2"
        Me.TxtArdocaddr2.Size = New System.Drawing.Size(333, 20)
        Me.TxtArdocaddr2.TabIndex = 8
        '
        'LbArcallname
        '
        Me.LbArcallname.AutoSize = True
        Me.LbArcallname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcallname.Location = New System.Drawing.Point(12, 71)
        Me.LbArcallname.Name = "LbArcallname"
        Me.LbArcallname.Size = New System.Drawing.Size(45, 13)
        Me.LbArcallname.TabIndex = 92
        Me.LbArcallname.Text = "ชื่อเรียก"
        '
        'TxtArcallname
        '
        Me.TxtArcallname.Location = New System.Drawing.Point(93, 68)
        Me.TxtArcallname.MaxLength = 100
        Me.TxtArcallname.Name = "TxtArcallname"
        Me.TxtArcallname.Size = New System.Drawing.Size(216, 20)
        Me.TxtArcallname.TabIndex = 3
        '
        'TxtArtitle
        '
        Me.TxtArtitle.Location = New System.Drawing.Point(93, 42)
        Me.TxtArtitle.MaxLength = 50
        Me.TxtArtitle.Name = "TxtArtitle"
        Me.TxtArtitle.Size = New System.Drawing.Size(183, 20)
        Me.TxtArtitle.TabIndex = 1
        '
        'LbArtitle
        '
        Me.LbArtitle.AutoSize = True
        Me.LbArtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtitle.Location = New System.Drawing.Point(12, 45)
        Me.LbArtitle.Name = "LbArtitle"
        Me.LbArtitle.Size = New System.Drawing.Size(65, 13)
        Me.LbArtitle.TabIndex = 90
        Me.LbArtitle.Text = "คำนำหน้าชื่อ"
        '
        'TabArcontact
        '
        Me.TabArcontact.BackColor = System.Drawing.SystemColors.Control
        Me.TabArcontact.Controls.Add(Me.BtnRemovecontact)
        Me.TabArcontact.Controls.Add(Me.BtnAddcontact)
        Me.TabArcontact.Controls.Add(Me.GridControlContact)
        Me.TabArcontact.ImageIndex = 1
        Me.TabArcontact.Location = New System.Drawing.Point(4, 23)
        Me.TabArcontact.Name = "TabArcontact"
        Me.TabArcontact.Padding = New System.Windows.Forms.Padding(3)
        Me.TabArcontact.Size = New System.Drawing.Size(996, 783)
        Me.TabArcontact.TabIndex = 1
        Me.TabArcontact.Text = "รายชื่อผู้ติดต่อ"
        '
        'BtnRemovecontact
        '
        Me.BtnRemovecontact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnRemovecontact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemovecontact.ForeColor = System.Drawing.Color.Red
        Me.BtnRemovecontact.Location = New System.Drawing.Point(45, 752)
        Me.BtnRemovecontact.Name = "BtnRemovecontact"
        Me.BtnRemovecontact.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemovecontact.TabIndex = 90
        Me.BtnRemovecontact.TabStop = False
        Me.BtnRemovecontact.Text = "-"
        Me.BtnRemovecontact.UseVisualStyleBackColor = True
        '
        'BtnAddcontact
        '
        Me.BtnAddcontact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAddcontact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddcontact.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddcontact.Location = New System.Drawing.Point(12, 752)
        Me.BtnAddcontact.Name = "BtnAddcontact"
        Me.BtnAddcontact.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddcontact.TabIndex = 89
        Me.BtnAddcontact.TabStop = False
        Me.BtnAddcontact.Text = "+"
        Me.BtnAddcontact.UseVisualStyleBackColor = True
        '
        'GridControlContact
        '
        Me.GridControlContact.Location = New System.Drawing.Point(12, 21)
        Me.GridControlContact.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlContact.MainView = Me.GridViewContact
        Me.GridControlContact.Name = "GridControlContact"
        Me.GridControlContact.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox2, Me.RpArcontactbirthday})
        Me.GridControlContact.Size = New System.Drawing.Size(976, 725)
        Me.GridControlContact.TabIndex = 19
        Me.GridControlContact.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewContact})
        '
        'GridViewContact
        '
        Me.GridViewContact.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewContact.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewContact.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewContact.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewContact.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewContact.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewContact.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewContact.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewContact.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewContact.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewContact.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewContact.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewContact.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewContact.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewContact.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewContact.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewContact.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewContact.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewContact.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewContact.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewContact.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewContact.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewContact.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewContact.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewContact.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewContact.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewContact.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewContact.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewContact.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewContact.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewContact.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewContact.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewContact.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewContact.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewContact.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewContact.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewContact.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewContact.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewContact.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewContact.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewContact.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewContact.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewContact.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewContact.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewContact.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewContact.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewContact.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewContact.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewContact.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewContact.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewContact.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewContact.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewContact.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewContact.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewContact.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewContact.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewContact.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewContact.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewContact.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewContact.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewContact.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewContact.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewContact.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewContact.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewContact.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewContact.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewContact.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewContact.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewContact.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewContact.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewContact.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewContact.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewContact.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewContact.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewContact.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewContact.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewContact.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewContact.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewContact.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewContact.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewContact.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewContact.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewContact.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewContact.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewContact.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewContact.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewContact.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewContact.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewContact.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewContact.Appearance.Row.Options.UseBackColor = True
        Me.GridViewContact.Appearance.Row.Options.UseForeColor = True
        Me.GridViewContact.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewContact.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewContact.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewContact.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewContact.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewContact.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewContact.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewContact.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewContact.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Arcontacttitle, Me.Arcontactname, Me.Arcontactposition, Me.Arcontactbirthday, Me.Arcontacttel, Me.Arcontactmail})
        Me.GridViewContact.GridControl = Me.GridControlContact
        Me.GridViewContact.Name = "GridViewContact"
        Me.GridViewContact.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewContact.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewContact.OptionsCustomization.AllowGroup = False
        Me.GridViewContact.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewContact.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewContact.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewContact.OptionsView.ShowGroupPanel = False
        Me.GridViewContact.OptionsView.ShowIndicator = False
        Me.GridViewContact.PaintStyleName = "Office2003"
        '
        'Arcontacttitle
        '
        Me.Arcontacttitle.Caption = "คำนำหน้าชื่อ"
        Me.Arcontacttitle.FieldName = "Arcontacttitle"
        Me.Arcontacttitle.Name = "Arcontacttitle"
        Me.Arcontacttitle.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arcontacttitle.OptionsFilter.AllowAutoFilter = False
        Me.Arcontacttitle.OptionsFilter.AllowFilter = False
        Me.Arcontacttitle.Visible = True
        Me.Arcontacttitle.VisibleIndex = 0
        Me.Arcontacttitle.Width = 77
        '
        'Arcontactname
        '
        Me.Arcontactname.Caption = "ชื่อ"
        Me.Arcontactname.FieldName = "Arcontactname"
        Me.Arcontactname.Name = "Arcontactname"
        Me.Arcontactname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arcontactname.OptionsFilter.AllowAutoFilter = False
        Me.Arcontactname.OptionsFilter.AllowFilter = False
        Me.Arcontactname.Visible = True
        Me.Arcontactname.VisibleIndex = 1
        Me.Arcontactname.Width = 204
        '
        'Arcontactposition
        '
        Me.Arcontactposition.Caption = "ตำแหน่ง"
        Me.Arcontactposition.FieldName = "Arcontactposition"
        Me.Arcontactposition.Name = "Arcontactposition"
        Me.Arcontactposition.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arcontactposition.OptionsFilter.AllowAutoFilter = False
        Me.Arcontactposition.OptionsFilter.AllowFilter = False
        Me.Arcontactposition.Visible = True
        Me.Arcontactposition.VisibleIndex = 2
        Me.Arcontactposition.Width = 152
        '
        'Arcontactbirthday
        '
        Me.Arcontactbirthday.Caption = "วันเกิด"
        Me.Arcontactbirthday.ColumnEdit = Me.RpArcontactbirthday
        Me.Arcontactbirthday.DisplayFormat.FormatString = "d"
        Me.Arcontactbirthday.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Arcontactbirthday.FieldName = "Arcontactbirthday"
        Me.Arcontactbirthday.Name = "Arcontactbirthday"
        Me.Arcontactbirthday.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arcontactbirthday.OptionsFilter.AllowAutoFilter = False
        Me.Arcontactbirthday.OptionsFilter.AllowFilter = False
        Me.Arcontactbirthday.Visible = True
        Me.Arcontactbirthday.VisibleIndex = 3
        Me.Arcontactbirthday.Width = 121
        '
        'RpArcontactbirthday
        '
        Me.RpArcontactbirthday.AutoHeight = False
        Me.RpArcontactbirthday.DisplayFormat.FormatString = "d"
        Me.RpArcontactbirthday.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RpArcontactbirthday.EditFormat.FormatString = "d"
        Me.RpArcontactbirthday.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RpArcontactbirthday.Mask.EditMask = "99/99/9999"
        Me.RpArcontactbirthday.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Simple
        Me.RpArcontactbirthday.Name = "RpArcontactbirthday"
        '
        'Arcontacttel
        '
        Me.Arcontacttel.Caption = "โทรศัพท์"
        Me.Arcontacttel.FieldName = "Arcontacttel"
        Me.Arcontacttel.Name = "Arcontacttel"
        Me.Arcontacttel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arcontacttel.OptionsFilter.AllowAutoFilter = False
        Me.Arcontacttel.OptionsFilter.AllowFilter = False
        Me.Arcontacttel.Visible = True
        Me.Arcontacttel.VisibleIndex = 4
        Me.Arcontacttel.Width = 135
        '
        'Arcontactmail
        '
        Me.Arcontactmail.Caption = "E-Mail"
        Me.Arcontactmail.FieldName = "Arcontactmail"
        Me.Arcontactmail.Name = "Arcontactmail"
        Me.Arcontactmail.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arcontactmail.OptionsFilter.AllowAutoFilter = False
        Me.Arcontactmail.OptionsFilter.AllowFilter = False
        Me.Arcontactmail.Visible = True
        Me.Arcontactmail.VisibleIndex = 5
        Me.Arcontactmail.Width = 147
        '
        'RepositoryItemComboBox2
        '
        Me.RepositoryItemComboBox2.AutoHeight = False
        Me.RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
        '
        'TabArmap
        '
        Me.TabArmap.BackColor = System.Drawing.SystemColors.Control
        Me.TabArmap.Controls.Add(Me.BtnOpenWeb)
        Me.TabArmap.Controls.Add(Me.BtnSeekMap)
        Me.TabArmap.Controls.Add(Me.LbLongitude)
        Me.TabArmap.Controls.Add(Me.LbLatitude)
        Me.TabArmap.Controls.Add(Me.TxtLongitude)
        Me.TabArmap.Controls.Add(Me.TxtLatitude)
        Me.TabArmap.Controls.Add(Me.WebBrowser)
        Me.TabArmap.ImageIndex = 2
        Me.TabArmap.Location = New System.Drawing.Point(4, 23)
        Me.TabArmap.Name = "TabArmap"
        Me.TabArmap.Padding = New System.Windows.Forms.Padding(3)
        Me.TabArmap.Size = New System.Drawing.Size(996, 783)
        Me.TabArmap.TabIndex = 2
        Me.TabArmap.Text = "แผนที่     "
        '
        'BtnOpenWeb
        '
        Me.BtnOpenWeb.Image = CType(resources.GetObject("BtnOpenWeb.Image"), System.Drawing.Image)
        Me.BtnOpenWeb.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOpenWeb.Location = New System.Drawing.Point(474, 14)
        Me.BtnOpenWeb.Name = "BtnOpenWeb"
        Me.BtnOpenWeb.Size = New System.Drawing.Size(27, 23)
        Me.BtnOpenWeb.TabIndex = 14
        Me.BtnOpenWeb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnOpenWeb.UseVisualStyleBackColor = True
        '
        'BtnSeekMap
        '
        Me.BtnSeekMap.Image = CType(resources.GetObject("BtnSeekMap.Image"), System.Drawing.Image)
        Me.BtnSeekMap.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekMap.Location = New System.Drawing.Point(441, 14)
        Me.BtnSeekMap.Name = "BtnSeekMap"
        Me.BtnSeekMap.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekMap.TabIndex = 5
        Me.BtnSeekMap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekMap.UseVisualStyleBackColor = True
        '
        'LbLongitude
        '
        Me.LbLongitude.AutoSize = True
        Me.LbLongitude.Location = New System.Drawing.Point(224, 19)
        Me.LbLongitude.Name = "LbLongitude"
        Me.LbLongitude.Size = New System.Drawing.Size(44, 13)
        Me.LbLongitude.TabIndex = 4
        Me.LbLongitude.Text = "ลองติจูด"
        '
        'LbLatitude
        '
        Me.LbLatitude.AutoSize = True
        Me.LbLatitude.Location = New System.Drawing.Point(12, 19)
        Me.LbLatitude.Name = "LbLatitude"
        Me.LbLatitude.Size = New System.Drawing.Size(38, 13)
        Me.LbLatitude.TabIndex = 3
        Me.LbLatitude.Text = "ละติจูด"
        '
        'TxtLongitude
        '
        Me.TxtLongitude.Location = New System.Drawing.Point(288, 16)
        Me.TxtLongitude.MaxLength = 50
        Me.TxtLongitude.Name = "TxtLongitude"
        Me.TxtLongitude.Size = New System.Drawing.Size(118, 20)
        Me.TxtLongitude.TabIndex = 2
        '
        'TxtLatitude
        '
        Me.TxtLatitude.Location = New System.Drawing.Point(76, 16)
        Me.TxtLatitude.MaxLength = 50
        Me.TxtLatitude.Name = "TxtLatitude"
        Me.TxtLatitude.Size = New System.Drawing.Size(118, 20)
        Me.TxtLatitude.TabIndex = 1
        '
        'WebBrowser
        '
        Me.WebBrowser.Location = New System.Drawing.Point(8, 48)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(980, 729)
        Me.WebBrowser.TabIndex = 0
        '
        'TabArmember
        '
        Me.TabArmember.BackColor = System.Drawing.SystemColors.Control
        Me.TabArmember.Controls.Add(Me.TxtMembercondition2)
        Me.TabArmember.Controls.Add(Me.TxtMembercondition1)
        Me.TabArmember.Controls.Add(Me.TxtScorecondition)
        Me.TabArmember.Controls.Add(Me.ComboKeepscore)
        Me.TabArmember.Controls.Add(Me.TxtMemberendday)
        Me.TabArmember.Controls.Add(Me.TxtMemberbeginday)
        Me.TabArmember.Controls.Add(Me.TxtMemberscore)
        Me.TabArmember.Controls.Add(Me.Label6)
        Me.TabArmember.Controls.Add(Me.Label5)
        Me.TabArmember.Controls.Add(Me.Label4)
        Me.TabArmember.Controls.Add(Me.Label3)
        Me.TabArmember.Controls.Add(Me.Label2)
        Me.TabArmember.Controls.Add(Me.Label1)
        Me.TabArmember.Controls.Add(Me.TxtPromotioncode)
        Me.TabArmember.Controls.Add(Me.BtnSeekPromotioncode)
        Me.TabArmember.Controls.Add(Me.TxtPromotiondes)
        Me.TabArmember.Controls.Add(Me.LbPromotiondes)
        Me.TabArmember.Controls.Add(Me.LbPromotioncode)
        Me.TabArmember.ImageIndex = 3
        Me.TabArmember.Location = New System.Drawing.Point(4, 23)
        Me.TabArmember.Name = "TabArmember"
        Me.TabArmember.Padding = New System.Windows.Forms.Padding(3)
        Me.TabArmember.Size = New System.Drawing.Size(996, 783)
        Me.TabArmember.TabIndex = 4
        Me.TabArmember.Text = "ข้อมูลสมาชิก"
        '
        'TxtMembercondition2
        '
        Me.TxtMembercondition2.Location = New System.Drawing.Point(218, 225)
        Me.TxtMembercondition2.MaxLength = 200
        Me.TxtMembercondition2.Name = "TxtMembercondition2"
        Me.TxtMembercondition2.Size = New System.Drawing.Size(426, 20)
        Me.TxtMembercondition2.TabIndex = 8
        '
        'TxtMembercondition1
        '
        Me.TxtMembercondition1.Location = New System.Drawing.Point(218, 199)
        Me.TxtMembercondition1.MaxLength = 200
        Me.TxtMembercondition1.Name = "TxtMembercondition1"
        Me.TxtMembercondition1.Size = New System.Drawing.Size(426, 20)
        Me.TxtMembercondition1.TabIndex = 7
        '
        'TxtScorecondition
        '
        Me.TxtScorecondition.Location = New System.Drawing.Point(218, 121)
        Me.TxtScorecondition.Name = "TxtScorecondition"
        Me.TxtScorecondition.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtScorecondition.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtScorecondition.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtScorecondition.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtScorecondition.Properties.EditFormat.FormatString = "n2"
        Me.TxtScorecondition.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtScorecondition.Properties.Mask.EditMask = "n2"
        Me.TxtScorecondition.Size = New System.Drawing.Size(157, 20)
        Me.TxtScorecondition.TabIndex = 4
        '
        'ComboKeepscore
        '
        Me.ComboKeepscore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboKeepscore.FormattingEnabled = True
        Me.ComboKeepscore.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboKeepscore.Location = New System.Drawing.Point(218, 68)
        Me.ComboKeepscore.Name = "ComboKeepscore"
        Me.ComboKeepscore.Size = New System.Drawing.Size(157, 21)
        Me.ComboKeepscore.TabIndex = 2
        '
        'TxtMemberendday
        '
        Me.TxtMemberendday.EditValue = Nothing
        Me.TxtMemberendday.Location = New System.Drawing.Point(218, 42)
        Me.TxtMemberendday.Name = "TxtMemberendday"
        Me.TxtMemberendday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtMemberendday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMemberendday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtMemberendday.Size = New System.Drawing.Size(157, 20)
        Me.TxtMemberendday.TabIndex = 1
        '
        'TxtMemberbeginday
        '
        Me.TxtMemberbeginday.EditValue = Nothing
        Me.TxtMemberbeginday.Location = New System.Drawing.Point(218, 16)
        Me.TxtMemberbeginday.Name = "TxtMemberbeginday"
        Me.TxtMemberbeginday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtMemberbeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMemberbeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtMemberbeginday.Size = New System.Drawing.Size(157, 20)
        Me.TxtMemberbeginday.TabIndex = 0
        '
        'TxtMemberscore
        '
        Me.TxtMemberscore.Location = New System.Drawing.Point(218, 95)
        Me.TxtMemberscore.Name = "TxtMemberscore"
        Me.TxtMemberscore.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtMemberscore.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMemberscore.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMemberscore.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMemberscore.Properties.EditFormat.FormatString = "n2"
        Me.TxtMemberscore.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMemberscore.Properties.Mask.EditMask = "n2"
        Me.TxtMemberscore.Size = New System.Drawing.Size(157, 20)
        Me.TxtMemberscore.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 202)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "เงื่อนไขพิเศษสำหรับสมาชิก"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(158, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "จำนวนเงินยอดซื้อที่ได้รับ 1 แต้ม"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "จำนวนคะแนนสะสม"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "สะสมคะแนน"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "วันที่สิ้นสุดสมาชิก"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "วันที่สมัครสมาชิก"
        '
        'TxtPromotioncode
        '
        Me.TxtPromotioncode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPromotioncode.Location = New System.Drawing.Point(218, 147)
        Me.TxtPromotioncode.MaxLength = 30
        Me.TxtPromotioncode.Name = "TxtPromotioncode"
        Me.TxtPromotioncode.Size = New System.Drawing.Size(157, 20)
        Me.TxtPromotioncode.TabIndex = 5
        '
        'BtnSeekPromotioncode
        '
        Me.BtnSeekPromotioncode.Image = CType(resources.GetObject("BtnSeekPromotioncode.Image"), System.Drawing.Image)
        Me.BtnSeekPromotioncode.Location = New System.Drawing.Point(381, 144)
        Me.BtnSeekPromotioncode.Name = "BtnSeekPromotioncode"
        Me.BtnSeekPromotioncode.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekPromotioncode.TabIndex = 7
        Me.BtnSeekPromotioncode.TabStop = False
        Me.BtnSeekPromotioncode.UseVisualStyleBackColor = True
        '
        'TxtPromotiondes
        '
        Me.TxtPromotiondes.Location = New System.Drawing.Point(218, 173)
        Me.TxtPromotiondes.MaxLength = 200
        Me.TxtPromotiondes.Name = "TxtPromotiondes"
        Me.TxtPromotiondes.Size = New System.Drawing.Size(426, 20)
        Me.TxtPromotiondes.TabIndex = 6
        '
        'LbPromotiondes
        '
        Me.LbPromotiondes.AutoSize = True
        Me.LbPromotiondes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPromotiondes.Location = New System.Drawing.Point(12, 176)
        Me.LbPromotiondes.Name = "LbPromotiondes"
        Me.LbPromotiondes.Size = New System.Drawing.Size(61, 13)
        Me.LbPromotiondes.TabIndex = 9
        Me.LbPromotiondes.Text = "รายละเอียด"
        '
        'LbPromotioncode
        '
        Me.LbPromotioncode.AutoSize = True
        Me.LbPromotioncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPromotioncode.Location = New System.Drawing.Point(12, 149)
        Me.LbPromotioncode.Name = "LbPromotioncode"
        Me.LbPromotioncode.Size = New System.Drawing.Size(91, 13)
        Me.LbPromotioncode.TabIndex = 8
        Me.LbPromotioncode.Text = "รหัสโปรโมชั่นที่ใช้"
        '
        'TabArdoclink
        '
        Me.TabArdoclink.BackColor = System.Drawing.SystemColors.Control
        Me.TabArdoclink.Controls.Add(Me.BtnOpenlinkfile)
        Me.TabArdoclink.Controls.Add(Me.BtnRemovedoclink)
        Me.TabArdoclink.Controls.Add(Me.BtnAdddoclink)
        Me.TabArdoclink.Controls.Add(Me.GridControlArdoclink)
        Me.TabArdoclink.ImageIndex = 4
        Me.TabArdoclink.Location = New System.Drawing.Point(4, 23)
        Me.TabArdoclink.Name = "TabArdoclink"
        Me.TabArdoclink.Padding = New System.Windows.Forms.Padding(3)
        Me.TabArdoclink.Size = New System.Drawing.Size(996, 783)
        Me.TabArdoclink.TabIndex = 3
        Me.TabArdoclink.Text = "เอกสารแนบ"
        '
        'BtnOpenlinkfile
        '
        Me.BtnOpenlinkfile.Image = CType(resources.GetObject("BtnOpenlinkfile.Image"), System.Drawing.Image)
        Me.BtnOpenlinkfile.Location = New System.Drawing.Point(915, 12)
        Me.BtnOpenlinkfile.Name = "BtnOpenlinkfile"
        Me.BtnOpenlinkfile.Size = New System.Drawing.Size(75, 42)
        Me.BtnOpenlinkfile.TabIndex = 121
        Me.BtnOpenlinkfile.TabStop = False
        Me.BtnOpenlinkfile.UseVisualStyleBackColor = True
        '
        'BtnRemovedoclink
        '
        Me.BtnRemovedoclink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnRemovedoclink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemovedoclink.ForeColor = System.Drawing.Color.Red
        Me.BtnRemovedoclink.Location = New System.Drawing.Point(45, 754)
        Me.BtnRemovedoclink.Name = "BtnRemovedoclink"
        Me.BtnRemovedoclink.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemovedoclink.TabIndex = 90
        Me.BtnRemovedoclink.TabStop = False
        Me.BtnRemovedoclink.Text = "-"
        Me.BtnRemovedoclink.UseVisualStyleBackColor = True
        '
        'BtnAdddoclink
        '
        Me.BtnAdddoclink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAdddoclink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAdddoclink.ForeColor = System.Drawing.Color.Blue
        Me.BtnAdddoclink.Location = New System.Drawing.Point(12, 754)
        Me.BtnAdddoclink.Name = "BtnAdddoclink"
        Me.BtnAdddoclink.Size = New System.Drawing.Size(27, 23)
        Me.BtnAdddoclink.TabIndex = 89
        Me.BtnAdddoclink.TabStop = False
        Me.BtnAdddoclink.Text = "+"
        Me.BtnAdddoclink.UseVisualStyleBackColor = True
        '
        'GridControlArdoclink
        '
        Me.GridControlArdoclink.Location = New System.Drawing.Point(12, 60)
        Me.GridControlArdoclink.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlArdoclink.MainView = Me.GridViewArdoclink
        Me.GridControlArdoclink.Name = "GridControlArdoclink"
        Me.GridControlArdoclink.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox3, Me.RpArdoclinkday, Me.RpArdoclinkpath})
        Me.GridControlArdoclink.Size = New System.Drawing.Size(976, 688)
        Me.GridControlArdoclink.TabIndex = 19
        Me.GridControlArdoclink.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewArdoclink})
        '
        'GridViewArdoclink
        '
        Me.GridViewArdoclink.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArdoclink.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArdoclink.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArdoclink.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArdoclink.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewArdoclink.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArdoclink.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewArdoclink.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArdoclink.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArdoclink.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewArdoclink.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewArdoclink.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewArdoclink.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArdoclink.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArdoclink.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArdoclink.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArdoclink.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewArdoclink.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArdoclink.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewArdoclink.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewArdoclink.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewArdoclink.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewArdoclink.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArdoclink.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArdoclink.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArdoclink.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArdoclink.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArdoclink.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewArdoclink.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArdoclink.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArdoclink.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewArdoclink.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArdoclink.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArdoclink.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewArdoclink.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArdoclink.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArdoclink.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArdoclink.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArdoclink.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewArdoclink.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewArdoclink.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewArdoclink.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArdoclink.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArdoclink.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArdoclink.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArdoclink.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewArdoclink.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArdoclink.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArdoclink.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArdoclink.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewArdoclink.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArdoclink.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArdoclink.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewArdoclink.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewArdoclink.Appearance.Row.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.Row.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewArdoclink.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewArdoclink.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArdoclink.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewArdoclink.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewArdoclink.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArdoclink.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewArdoclink.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Ardoclinkitem, Me.Ardoclinkday, Me.Ardoclinkdes, Me.Ardoclinkpath})
        Me.GridViewArdoclink.GridControl = Me.GridControlArdoclink
        Me.GridViewArdoclink.Name = "GridViewArdoclink"
        Me.GridViewArdoclink.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewArdoclink.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewArdoclink.OptionsCustomization.AllowGroup = False
        Me.GridViewArdoclink.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewArdoclink.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewArdoclink.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewArdoclink.OptionsView.ShowGroupPanel = False
        Me.GridViewArdoclink.OptionsView.ShowIndicator = False
        Me.GridViewArdoclink.PaintStyleName = "Office2003"
        '
        'Ardoclinkitem
        '
        Me.Ardoclinkitem.Caption = "ลำดับ"
        Me.Ardoclinkitem.FieldName = "Ardoclinkitem"
        Me.Ardoclinkitem.Name = "Ardoclinkitem"
        Me.Ardoclinkitem.OptionsColumn.AllowEdit = False
        Me.Ardoclinkitem.OptionsColumn.AllowFocus = False
        Me.Ardoclinkitem.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Ardoclinkitem.OptionsFilter.AllowAutoFilter = False
        Me.Ardoclinkitem.OptionsFilter.AllowFilter = False
        Me.Ardoclinkitem.Width = 67
        '
        'Ardoclinkday
        '
        Me.Ardoclinkday.Caption = "วันที่"
        Me.Ardoclinkday.ColumnEdit = Me.RpArdoclinkday
        Me.Ardoclinkday.FieldName = "Ardoclinkday"
        Me.Ardoclinkday.Name = "Ardoclinkday"
        Me.Ardoclinkday.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Ardoclinkday.OptionsFilter.AllowAutoFilter = False
        Me.Ardoclinkday.OptionsFilter.AllowFilter = False
        Me.Ardoclinkday.Visible = True
        Me.Ardoclinkday.VisibleIndex = 0
        Me.Ardoclinkday.Width = 120
        '
        'RpArdoclinkday
        '
        Me.RpArdoclinkday.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpArdoclinkday.AutoHeight = False
        Me.RpArdoclinkday.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpArdoclinkday.Name = "RpArdoclinkday"
        Me.RpArdoclinkday.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'Ardoclinkdes
        '
        Me.Ardoclinkdes.Caption = "รายละเอียดเอกสาร"
        Me.Ardoclinkdes.FieldName = "Ardoclinkdes"
        Me.Ardoclinkdes.Name = "Ardoclinkdes"
        Me.Ardoclinkdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Ardoclinkdes.OptionsFilter.AllowAutoFilter = False
        Me.Ardoclinkdes.OptionsFilter.AllowFilter = False
        Me.Ardoclinkdes.Visible = True
        Me.Ardoclinkdes.VisibleIndex = 1
        Me.Ardoclinkdes.Width = 290
        '
        'Ardoclinkpath
        '
        Me.Ardoclinkpath.Caption = "ที่เก็บแฟ้ม"
        Me.Ardoclinkpath.ColumnEdit = Me.RpArdoclinkpath
        Me.Ardoclinkpath.FieldName = "Ardoclinkpath"
        Me.Ardoclinkpath.Name = "Ardoclinkpath"
        Me.Ardoclinkpath.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Ardoclinkpath.OptionsFilter.AllowAutoFilter = False
        Me.Ardoclinkpath.OptionsFilter.AllowFilter = False
        Me.Ardoclinkpath.Visible = True
        Me.Ardoclinkpath.VisibleIndex = 2
        Me.Ardoclinkpath.Width = 426
        '
        'RpArdoclinkpath
        '
        Me.RpArdoclinkpath.AutoHeight = False
        Me.RpArdoclinkpath.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpArdoclinkpath.Name = "RpArdoclinkpath"
        '
        'RepositoryItemComboBox3
        '
        Me.RepositoryItemComboBox3.AutoHeight = False
        Me.RepositoryItemComboBox3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox3.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox3.Name = "RepositoryItemComboBox3"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "user1.png")
        Me.ImageList.Images.SetKeyName(2, "earth_view.png")
        Me.ImageList.Images.SetKeyName(3, "id_card.png")
        Me.ImageList.Images.SetKeyName(4, "book_green.png")
        Me.ImageList.Images.SetKeyName(5, "view.png")
        '
        'PrintForm
        '
        Me.PrintForm.DocumentName = "document"
        Me.PrintForm.Form = Me
        Me.PrintForm.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm.PrinterSettings = CType(resources.GetObject("PrintForm.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm.PrintFileName = Nothing
        '
        'TimerSmartcard
        '
        Me.TimerSmartcard.Interval = 2000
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
        Me.TabControlFHD.TabIndex = 7
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekarcode)
        Me.TabPage4.Controls.Add(Me.TxtSeekarcode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekarcode)
        Me.TabPage4.ImageIndex = 5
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
        Me.BtnCleartext.Location = New System.Drawing.Point(615, 12)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 124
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
        'BtnSeekarcode
        '
        Me.BtnSeekarcode.Image = CType(resources.GetObject("BtnSeekarcode.Image"), System.Drawing.Image)
        Me.BtnSeekarcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekarcode.Location = New System.Drawing.Point(646, 6)
        Me.BtnSeekarcode.Name = "BtnSeekarcode"
        Me.BtnSeekarcode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekarcode.TabIndex = 116
        Me.BtnSeekarcode.Text = "ค้น (F7)"
        Me.BtnSeekarcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekarcode.UseVisualStyleBackColor = True
        '
        'TxtSeekarcode
        '
        Me.TxtSeekarcode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekarcode.MaxLength = 200
        Me.TxtSeekarcode.Name = "TxtSeekarcode"
        Me.TxtSeekarcode.Size = New System.Drawing.Size(465, 20)
        Me.TxtSeekarcode.TabIndex = 115
        '
        'GridControlSeekarcode
        '
        Me.GridControlSeekarcode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekarcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekarcode.MainView = Me.GridViewSeekarcode
        Me.GridControlSeekarcode.Name = "GridControlSeekarcode"
        Me.GridControlSeekarcode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit19, Me.RepositoryItemCalcEdit20, Me.RepositoryItemCalcEdit21, Me.RepositoryItemCalcEdit22, Me.RepositoryItemCalcEdit23, Me.RepositoryItemCalcEdit24, Me.RepositoryItemButtonEdit1})
        Me.GridControlSeekarcode.Size = New System.Drawing.Size(713, 735)
        Me.GridControlSeekarcode.TabIndex = 114
        Me.GridControlSeekarcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekarcode})
        '
        'GridViewSeekarcode
        '
        Me.GridViewSeekarcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekarcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekarcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekarcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekarcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekarcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekarcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekarcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekarcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekarcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekarcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekarcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekarcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekarcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekarcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekarcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekarcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekarcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekarcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekarcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Arcode, Me.Arname})
        Me.GridViewSeekarcode.GridControl = Me.GridControlSeekarcode
        Me.GridViewSeekarcode.Name = "GridViewSeekarcode"
        Me.GridViewSeekarcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekarcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekarcode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekarcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekarcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekarcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekarcode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekarcode.OptionsView.ShowIndicator = False
        Me.GridViewSeekarcode.PaintStyleName = "Office2003"
        '
        'Arcode
        '
        Me.Arcode.Caption = "รหัสลูกค้า"
        Me.Arcode.FieldName = "Arcode"
        Me.Arcode.Name = "Arcode"
        Me.Arcode.OptionsColumn.AllowEdit = False
        Me.Arcode.OptionsColumn.AllowFocus = False
        Me.Arcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arcode.OptionsFilter.AllowAutoFilter = False
        Me.Arcode.OptionsFilter.AllowFilter = False
        Me.Arcode.Visible = True
        Me.Arcode.VisibleIndex = 0
        Me.Arcode.Width = 140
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
        Me.Arname.VisibleIndex = 1
        Me.Arname.Width = 564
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
        'Frm_arcode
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
        Me.Name = "Frm_arcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสลูกค้า"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpArphonetype, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabArcode.ResumeLayout(False)
        Me.TabArcode.PerformLayout()
        CType(Me.TxtArcreditday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtArcreditmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabArcontact.ResumeLayout(False)
        CType(Me.GridControlContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpArcontactbirthday, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabArmap.ResumeLayout(False)
        Me.TabArmap.PerformLayout()
        Me.TabArmember.ResumeLayout(False)
        Me.TabArmember.PerformLayout()
        CType(Me.TxtScorecondition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMemberendday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMemberendday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMemberbeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMemberbeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMemberscore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabArdoclink.ResumeLayout(False)
        CType(Me.GridControlArdoclink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArdoclink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpArdoclinkday.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpArdoclinkday, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpArdoclinkpath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekarcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekarcode, System.ComponentModel.ISupportInitialize).EndInit()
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
