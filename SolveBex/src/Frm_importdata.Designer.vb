Imports System.Data.OleDb
Partial Class Frm_importdata
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_importdata))
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnFilePath = New System.Windows.Forms.Button()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripCheck = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView9 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView10 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView11 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView12 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPagehead1 = New System.Windows.Forms.TabPage()
        Me.PictureOK = New System.Windows.Forms.PictureBox()
        Me.PictureError = New System.Windows.Forms.PictureBox()
        Me.LbSelectdatatype = New System.Windows.Forms.Label()
        Me.ChbSt = New System.Windows.Forms.CheckBox()
        Me.ChbAp = New System.Windows.Forms.CheckBox()
        Me.ChbAr = New System.Windows.Forms.CheckBox()
        Me.LbSelectfilecode = New System.Windows.Forms.Label()
        Me.TxtSelectcode = New System.Windows.Forms.TextBox()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GridControlStcodemain = New DevExpress.XtraGrid.GridControl()
        Me.GridViewStcodemain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stbarcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stgroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Minquan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Maxquan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cuttype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Costtype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locationmain = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Expdate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Brandcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Colorcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Classcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stmodel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stsize = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SNtype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stpicture = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stminus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcomments = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdayprocess = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Vatcalc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox7 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GridControlStcodecount = New DevExpress.XtraGrid.GridControl()
        Me.GridViewStcodecount = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stcode1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Usecount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcut = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PriceA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PriceB = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PriceC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PriceD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PriceE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Barcodeitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox8 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GridControlStgroupcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewStgroupcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stgroupcode1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stgroupdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox9 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GridControlLocationcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewLocationcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox14 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GridControlArcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewArcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn50 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn51 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn52 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn53 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn54 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn55 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn56 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn57 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn58 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn59 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn60 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn61 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox15 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GridControlArcontact = New DevExpress.XtraGrid.GridControl()
        Me.GridViewArcontact = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn62 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn63 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn64 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn65 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn66 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn67 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn68 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox16 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GridControlArgroupcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewArgroupcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn69 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn70 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox17 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GridControlArmember = New DevExpress.XtraGrid.GridControl()
        Me.GridViewArmember = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn71 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn72 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn73 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn74 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn75 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn76 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn77 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn78 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn79 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn80 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox18 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GridControlArphone = New DevExpress.XtraGrid.GridControl()
        Me.GridViewArphone = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn81 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn82 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn83 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn84 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox19 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.GridControlApcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewApcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Apcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Aptitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apcallname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apgroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apaddr1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apaddr2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apdocaddr1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apdocaddr2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apemail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apwebsite = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apbirthday = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apsex = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Aplevel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apcreditmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apcreditday = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apcomments = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Appicture = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Latitude = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Longitude = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Aptaxid = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apbranchcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpArphonetype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.GridControlApcontact = New DevExpress.XtraGrid.GridControl()
        Me.GridViewApcontact = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn107 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn108 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn109 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn110 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn111 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn112 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn113 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox21 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.GridControlApgroupcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewApgroupcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn114 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn115 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.GridControlApphone = New DevExpress.XtraGrid.GridControl()
        Me.GridViewApphone = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Apcode2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apphonetype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apphoneno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apphoneext = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LbError = New System.Windows.Forms.Label()
        Me.LbComplete = New System.Windows.Forms.Label()
        Me.GridView13 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView14 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView15 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView16 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView17 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView18 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView19 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView20 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView21 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView22 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView23 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView24 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ToolStrip.SuspendLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPagehead1.SuspendLayout()
        CType(Me.PictureOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridControlStcodemain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewStcodemain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.GridControlStcodecount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewStcodecount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.GridControlStgroupcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewStgroupcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlLocationcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewLocationcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.GridControlArcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewArcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.GridControlArcontact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewArcontact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.GridControlArgroupcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewArgroupcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.GridControlArmember, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewArmember, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.GridControlArphone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewArphone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        CType(Me.GridControlApcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewApcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpArphonetype, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage11.SuspendLayout()
        CType(Me.GridControlApcontact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewApcontact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        CType(Me.GridControlApgroupcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewApgroupcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13.SuspendLayout()
        CType(Me.GridControlApphone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewApphone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnFilePath
        '
        Me.BtnFilePath.Image = CType(resources.GetObject("BtnFilePath.Image"), System.Drawing.Image)
        Me.BtnFilePath.Location = New System.Drawing.Point(626, 49)
        Me.BtnFilePath.Name = "BtnFilePath"
        Me.BtnFilePath.Size = New System.Drawing.Size(32, 29)
        Me.BtnFilePath.TabIndex = 1
        Me.BtnFilePath.TabStop = False
        Me.ToolTip.SetToolTip(Me.BtnFilePath, "เลือกไฟล์")
        Me.BtnFilePath.UseVisualStyleBackColor = True
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripSeparator2, Me.ToolStripClear, Me.ToolStripCheck, Me.ToolStripSeparator1, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1739, 31)
        Me.ToolStrip.TabIndex = 1
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'ToolStripSave
        '
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(88, 28)
        Me.ToolStripSave.Text = "นำเข้าข้อมูล"
        Me.ToolStripSave.ToolTipText = "นำเข้าข้อมูล"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripClear
        '
        Me.ToolStripClear.Image = CType(resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(74, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)"
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
        '
        'ToolStripCheck
        '
        Me.ToolStripCheck.Image = CType(resources.GetObject("ToolStripCheck.Image"), System.Drawing.Image)
        Me.ToolStripCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripCheck.Name = "ToolStripCheck"
        Me.ToolStripCheck.Size = New System.Drawing.Size(100, 28)
        Me.ToolStripCheck.Text = "ตรวจสอบ (F5)"
        Me.ToolStripCheck.ToolTipText = "ตรวจสอบข้อผิดพลาด"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripExit.Text = "ออก (F9)"
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'GridView2
        '
        Me.GridView2.Name = "GridView2"
        '
        'GridView3
        '
        Me.GridView3.Name = "GridView3"
        '
        'GridView4
        '
        Me.GridView4.Name = "GridView4"
        '
        'GridView5
        '
        Me.GridView5.Name = "GridView5"
        '
        'GridView6
        '
        Me.GridView6.Name = "GridView6"
        '
        'GridView7
        '
        Me.GridView7.Name = "GridView7"
        '
        'GridView8
        '
        Me.GridView8.Name = "GridView8"
        '
        'GridView9
        '
        Me.GridView9.Name = "GridView9"
        '
        'GridView10
        '
        Me.GridView10.Name = "GridView10"
        '
        'GridView11
        '
        Me.GridView11.Name = "GridView11"
        '
        'GridView12
        '
        Me.GridView12.Name = "GridView12"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPagehead1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.ImageList
        Me.TabControl1.Location = New System.Drawing.Point(0, 31)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1739, 810)
        Me.TabControl1.TabIndex = 2
        '
        'TabPagehead1
        '
        Me.TabPagehead1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPagehead1.Controls.Add(Me.PictureOK)
        Me.TabPagehead1.Controls.Add(Me.PictureError)
        Me.TabPagehead1.Controls.Add(Me.LbSelectdatatype)
        Me.TabPagehead1.Controls.Add(Me.ChbSt)
        Me.TabPagehead1.Controls.Add(Me.ChbAp)
        Me.TabPagehead1.Controls.Add(Me.ChbAr)
        Me.TabPagehead1.Controls.Add(Me.BtnFilePath)
        Me.TabPagehead1.Controls.Add(Me.LbSelectfilecode)
        Me.TabPagehead1.Controls.Add(Me.TxtSelectcode)
        Me.TabPagehead1.Controls.Add(Me.ProgressBar)
        Me.TabPagehead1.Controls.Add(Me.TabControl)
        Me.TabPagehead1.Controls.Add(Me.LbError)
        Me.TabPagehead1.Controls.Add(Me.LbComplete)
        Me.TabPagehead1.ImageIndex = 0
        Me.TabPagehead1.Location = New System.Drawing.Point(4, 23)
        Me.TabPagehead1.Name = "TabPagehead1"
        Me.TabPagehead1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagehead1.Size = New System.Drawing.Size(1731, 783)
        Me.TabPagehead1.TabIndex = 0
        Me.TabPagehead1.Text = "นำข้อมูลไฟล์ Excel ไปยังฐานข้อมูล"
        '
        'PictureOK
        '
        Me.PictureOK.Image = CType(resources.GetObject("PictureOK.Image"), System.Drawing.Image)
        Me.PictureOK.Location = New System.Drawing.Point(1058, 32)
        Me.PictureOK.Name = "PictureOK"
        Me.PictureOK.Size = New System.Drawing.Size(48, 48)
        Me.PictureOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureOK.TabIndex = 196
        Me.PictureOK.TabStop = False
        '
        'PictureError
        '
        Me.PictureError.Image = CType(resources.GetObject("PictureError.Image"), System.Drawing.Image)
        Me.PictureError.Location = New System.Drawing.Point(1058, 32)
        Me.PictureError.Name = "PictureError"
        Me.PictureError.Size = New System.Drawing.Size(48, 48)
        Me.PictureError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureError.TabIndex = 195
        Me.PictureError.TabStop = False
        '
        'LbSelectdatatype
        '
        Me.LbSelectdatatype.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbSelectdatatype.AutoSize = True
        Me.LbSelectdatatype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSelectdatatype.Location = New System.Drawing.Point(838, 10)
        Me.LbSelectdatatype.Margin = New System.Windows.Forms.Padding(10)
        Me.LbSelectdatatype.Name = "LbSelectdatatype"
        Me.LbSelectdatatype.Size = New System.Drawing.Size(85, 13)
        Me.LbSelectdatatype.TabIndex = 194
        Me.LbSelectdatatype.Text = "เลือกข้อมูลนำเข้า"
        '
        'ChbSt
        '
        Me.ChbSt.AutoSize = True
        Me.ChbSt.Location = New System.Drawing.Point(854, 32)
        Me.ChbSt.Name = "ChbSt"
        Me.ChbSt.Size = New System.Drawing.Size(77, 17)
        Me.ChbSt.TabIndex = 2
        Me.ChbSt.Text = "ข้อมูลสินค้า"
        Me.ChbSt.UseVisualStyleBackColor = True
        '
        'ChbAp
        '
        Me.ChbAp.AutoSize = True
        Me.ChbAp.Location = New System.Drawing.Point(854, 79)
        Me.ChbAp.Name = "ChbAp"
        Me.ChbAp.Size = New System.Drawing.Size(96, 17)
        Me.ChbAp.TabIndex = 4
        Me.ChbAp.Text = "ข้อมูลผู้จำหน่าย"
        Me.ChbAp.UseVisualStyleBackColor = True
        '
        'ChbAr
        '
        Me.ChbAr.AutoSize = True
        Me.ChbAr.Location = New System.Drawing.Point(854, 55)
        Me.ChbAr.Name = "ChbAr"
        Me.ChbAr.Size = New System.Drawing.Size(76, 17)
        Me.ChbAr.TabIndex = 3
        Me.ChbAr.Text = "ข้อมูลลูกค้า"
        Me.ChbAr.UseVisualStyleBackColor = True
        '
        'LbSelectfilecode
        '
        Me.LbSelectfilecode.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbSelectfilecode.AutoSize = True
        Me.LbSelectfilecode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSelectfilecode.Location = New System.Drawing.Point(54, 23)
        Me.LbSelectfilecode.Margin = New System.Windows.Forms.Padding(10)
        Me.LbSelectfilecode.Name = "LbSelectfilecode"
        Me.LbSelectfilecode.Size = New System.Drawing.Size(83, 13)
        Me.LbSelectfilecode.TabIndex = 15
        Me.LbSelectfilecode.Text = "เลือกไฟล์ Excel "
        '
        'TxtSelectcode
        '
        Me.TxtSelectcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSelectcode.Location = New System.Drawing.Point(57, 54)
        Me.TxtSelectcode.Margin = New System.Windows.Forms.Padding(8)
        Me.TxtSelectcode.MaxLength = 30
        Me.TxtSelectcode.Name = "TxtSelectcode"
        Me.TxtSelectcode.Size = New System.Drawing.Size(558, 20)
        Me.TxtSelectcode.TabIndex = 0
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(3, 770)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(1725, 10)
        Me.ProgressBar.TabIndex = 189
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Controls.Add(Me.TabPage5)
        Me.TabControl.Controls.Add(Me.TabPage6)
        Me.TabControl.Controls.Add(Me.TabPage7)
        Me.TabControl.Controls.Add(Me.TabPage8)
        Me.TabControl.Controls.Add(Me.TabPage9)
        Me.TabControl.Controls.Add(Me.TabPage10)
        Me.TabControl.Controls.Add(Me.TabPage11)
        Me.TabControl.Controls.Add(Me.TabPage12)
        Me.TabControl.Controls.Add(Me.TabPage13)
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl.Location = New System.Drawing.Point(-4, 102)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1735, 670)
        Me.TabControl.TabIndex = 2
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GridControlStcodemain)
        Me.TabPage1.Controls.Add(Me.ProgressBar2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1727, 643)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Stcodemain"
        '
        'GridControlStcodemain
        '
        Me.GridControlStcodemain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlStcodemain.Location = New System.Drawing.Point(3, 3)
        Me.GridControlStcodemain.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlStcodemain.MainView = Me.GridViewStcodemain
        Me.GridControlStcodemain.Name = "GridControlStcodemain"
        Me.GridControlStcodemain.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox7})
        Me.GridControlStcodemain.Size = New System.Drawing.Size(1721, 637)
        Me.GridControlStcodemain.TabIndex = 179
        Me.GridControlStcodemain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewStcodemain})
        '
        'GridViewStcodemain
        '
        Me.GridViewStcodemain.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodemain.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcodemain.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodemain.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcodemain.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewStcodemain.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcodemain.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewStcodemain.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcodemain.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcodemain.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewStcodemain.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewStcodemain.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewStcodemain.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodemain.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcodemain.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodemain.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcodemain.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewStcodemain.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcodemain.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewStcodemain.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewStcodemain.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewStcodemain.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewStcodemain.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcodemain.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodemain.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcodemain.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodemain.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcodemain.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewStcodemain.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodemain.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodemain.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewStcodemain.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodemain.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodemain.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewStcodemain.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcodemain.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodemain.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodemain.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodemain.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewStcodemain.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewStcodemain.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewStcodemain.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodemain.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcodemain.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodemain.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcodemain.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewStcodemain.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcodemain.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcodemain.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStcodemain.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewStcodemain.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcodemain.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcodemain.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewStcodemain.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodemain.Appearance.Row.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.Row.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewStcodemain.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewStcodemain.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcodemain.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewStcodemain.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewStcodemain.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStcodemain.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewStcodemain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stcode, Me.Stbarcode, Me.Stdes, Me.Stgroupcode, Me.Minquan, Me.Maxquan, Me.Cuttype, Me.Costtype, Me.Stdcost, Me.Stcount, Me.Locationmain, Me.Expdate, Me.Brandcode, Me.Colorcode, Me.Classcode, Me.Stmodel, Me.Stsize, Me.SNtype, Me.Stpicture, Me.Stminus, Me.Stcomments, Me.Stdayprocess, Me.Vatcalc})
        Me.GridViewStcodemain.GridControl = Me.GridControlStcodemain
        Me.GridViewStcodemain.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewStcodemain.Name = "GridViewStcodemain"
        Me.GridViewStcodemain.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewStcodemain.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewStcodemain.OptionsCustomization.AllowGroup = False
        Me.GridViewStcodemain.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewStcodemain.OptionsView.ColumnAutoWidth = False
        Me.GridViewStcodemain.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewStcodemain.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewStcodemain.OptionsView.ShowGroupPanel = False
        Me.GridViewStcodemain.OptionsView.ShowIndicator = False
        Me.GridViewStcodemain.PaintStyleName = "Office2003"
        Me.GridViewStcodemain.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'Stcode
        '
        Me.Stcode.Caption = "Stcode"
        Me.Stcode.FieldName = "Stcode"
        Me.Stcode.Name = "Stcode"
        Me.Stcode.OptionsColumn.AllowEdit = False
        Me.Stcode.OptionsColumn.AllowFocus = False
        Me.Stcode.OptionsColumn.ReadOnly = True
        Me.Stcode.OptionsFilter.AllowAutoFilter = False
        Me.Stcode.OptionsFilter.AllowFilter = False
        Me.Stcode.Visible = True
        Me.Stcode.VisibleIndex = 0
        Me.Stcode.Width = 73
        '
        'Stbarcode
        '
        Me.Stbarcode.Caption = "Stbarcode"
        Me.Stbarcode.FieldName = "Stbarcode"
        Me.Stbarcode.Name = "Stbarcode"
        Me.Stbarcode.OptionsColumn.AllowEdit = False
        Me.Stbarcode.OptionsColumn.AllowFocus = False
        Me.Stbarcode.OptionsColumn.ReadOnly = True
        Me.Stbarcode.OptionsFilter.AllowAutoFilter = False
        Me.Stbarcode.OptionsFilter.AllowFilter = False
        Me.Stbarcode.Visible = True
        Me.Stbarcode.VisibleIndex = 1
        '
        'Stdes
        '
        Me.Stdes.Caption = "Stdes"
        Me.Stdes.FieldName = "Stdes"
        Me.Stdes.Name = "Stdes"
        Me.Stdes.OptionsColumn.AllowEdit = False
        Me.Stdes.OptionsColumn.AllowFocus = False
        Me.Stdes.OptionsColumn.ReadOnly = True
        Me.Stdes.OptionsFilter.AllowAutoFilter = False
        Me.Stdes.OptionsFilter.AllowFilter = False
        Me.Stdes.Visible = True
        Me.Stdes.VisibleIndex = 2
        '
        'Stgroupcode
        '
        Me.Stgroupcode.Caption = "Stgroupcode"
        Me.Stgroupcode.FieldName = "Stgroupcode"
        Me.Stgroupcode.Name = "Stgroupcode"
        Me.Stgroupcode.OptionsColumn.AllowEdit = False
        Me.Stgroupcode.OptionsColumn.AllowFocus = False
        Me.Stgroupcode.OptionsColumn.ReadOnly = True
        Me.Stgroupcode.OptionsFilter.AllowAutoFilter = False
        Me.Stgroupcode.OptionsFilter.AllowFilter = False
        Me.Stgroupcode.Visible = True
        Me.Stgroupcode.VisibleIndex = 3
        '
        'Minquan
        '
        Me.Minquan.Caption = "Minquan"
        Me.Minquan.FieldName = "Minquan"
        Me.Minquan.Name = "Minquan"
        Me.Minquan.OptionsColumn.AllowEdit = False
        Me.Minquan.OptionsColumn.AllowFocus = False
        Me.Minquan.OptionsColumn.ReadOnly = True
        Me.Minquan.OptionsFilter.AllowAutoFilter = False
        Me.Minquan.OptionsFilter.AllowFilter = False
        Me.Minquan.Visible = True
        Me.Minquan.VisibleIndex = 4
        '
        'Maxquan
        '
        Me.Maxquan.Caption = "Maxquan"
        Me.Maxquan.FieldName = "Maxquan"
        Me.Maxquan.Name = "Maxquan"
        Me.Maxquan.OptionsColumn.AllowEdit = False
        Me.Maxquan.OptionsColumn.AllowFocus = False
        Me.Maxquan.OptionsColumn.ReadOnly = True
        Me.Maxquan.OptionsFilter.AllowAutoFilter = False
        Me.Maxquan.OptionsFilter.AllowFilter = False
        Me.Maxquan.Visible = True
        Me.Maxquan.VisibleIndex = 5
        '
        'Cuttype
        '
        Me.Cuttype.Caption = "Cuttype"
        Me.Cuttype.FieldName = "Cuttype"
        Me.Cuttype.Name = "Cuttype"
        Me.Cuttype.OptionsColumn.AllowEdit = False
        Me.Cuttype.OptionsColumn.AllowFocus = False
        Me.Cuttype.OptionsColumn.ReadOnly = True
        Me.Cuttype.OptionsFilter.AllowAutoFilter = False
        Me.Cuttype.OptionsFilter.AllowFilter = False
        Me.Cuttype.Visible = True
        Me.Cuttype.VisibleIndex = 6
        '
        'Costtype
        '
        Me.Costtype.Caption = "Costtype"
        Me.Costtype.FieldName = "Costtype"
        Me.Costtype.Name = "Costtype"
        Me.Costtype.OptionsColumn.AllowEdit = False
        Me.Costtype.OptionsColumn.AllowFocus = False
        Me.Costtype.OptionsColumn.ReadOnly = True
        Me.Costtype.OptionsFilter.AllowAutoFilter = False
        Me.Costtype.OptionsFilter.AllowFilter = False
        Me.Costtype.Visible = True
        Me.Costtype.VisibleIndex = 7
        '
        'Stdcost
        '
        Me.Stdcost.Caption = "Stdcost"
        Me.Stdcost.FieldName = "Stdcost"
        Me.Stdcost.Name = "Stdcost"
        Me.Stdcost.OptionsColumn.AllowEdit = False
        Me.Stdcost.OptionsColumn.AllowFocus = False
        Me.Stdcost.OptionsColumn.ReadOnly = True
        Me.Stdcost.OptionsFilter.AllowAutoFilter = False
        Me.Stdcost.OptionsFilter.AllowFilter = False
        Me.Stdcost.Visible = True
        Me.Stdcost.VisibleIndex = 8
        '
        'Stcount
        '
        Me.Stcount.Caption = "Stcount"
        Me.Stcount.FieldName = "Stcount"
        Me.Stcount.Name = "Stcount"
        Me.Stcount.OptionsColumn.AllowEdit = False
        Me.Stcount.OptionsColumn.AllowFocus = False
        Me.Stcount.OptionsColumn.ReadOnly = True
        Me.Stcount.OptionsFilter.AllowAutoFilter = False
        Me.Stcount.OptionsFilter.AllowFilter = False
        Me.Stcount.Visible = True
        Me.Stcount.VisibleIndex = 9
        '
        'Locationmain
        '
        Me.Locationmain.Caption = "Locationmain"
        Me.Locationmain.FieldName = "Locationmain"
        Me.Locationmain.Name = "Locationmain"
        Me.Locationmain.OptionsColumn.AllowEdit = False
        Me.Locationmain.OptionsColumn.AllowFocus = False
        Me.Locationmain.OptionsColumn.ReadOnly = True
        Me.Locationmain.OptionsFilter.AllowAutoFilter = False
        Me.Locationmain.OptionsFilter.AllowFilter = False
        Me.Locationmain.Visible = True
        Me.Locationmain.VisibleIndex = 10
        '
        'Expdate
        '
        Me.Expdate.Caption = "Expdate"
        Me.Expdate.FieldName = "Expdate"
        Me.Expdate.Name = "Expdate"
        Me.Expdate.OptionsColumn.AllowEdit = False
        Me.Expdate.OptionsColumn.AllowFocus = False
        Me.Expdate.OptionsColumn.ReadOnly = True
        Me.Expdate.OptionsFilter.AllowAutoFilter = False
        Me.Expdate.OptionsFilter.AllowFilter = False
        Me.Expdate.Visible = True
        Me.Expdate.VisibleIndex = 11
        '
        'Brandcode
        '
        Me.Brandcode.Caption = "Brandcode"
        Me.Brandcode.FieldName = "Brandcode"
        Me.Brandcode.Name = "Brandcode"
        Me.Brandcode.OptionsColumn.AllowEdit = False
        Me.Brandcode.OptionsColumn.AllowFocus = False
        Me.Brandcode.OptionsColumn.ReadOnly = True
        Me.Brandcode.OptionsFilter.AllowAutoFilter = False
        Me.Brandcode.OptionsFilter.AllowFilter = False
        Me.Brandcode.Visible = True
        Me.Brandcode.VisibleIndex = 12
        '
        'Colorcode
        '
        Me.Colorcode.Caption = "Colorcode"
        Me.Colorcode.FieldName = "Colorcode"
        Me.Colorcode.Name = "Colorcode"
        Me.Colorcode.OptionsColumn.AllowEdit = False
        Me.Colorcode.OptionsColumn.AllowFocus = False
        Me.Colorcode.OptionsColumn.ReadOnly = True
        Me.Colorcode.OptionsFilter.AllowAutoFilter = False
        Me.Colorcode.OptionsFilter.AllowFilter = False
        Me.Colorcode.Visible = True
        Me.Colorcode.VisibleIndex = 13
        '
        'Classcode
        '
        Me.Classcode.Caption = "Classcode"
        Me.Classcode.FieldName = "Classcode"
        Me.Classcode.Name = "Classcode"
        Me.Classcode.OptionsColumn.AllowEdit = False
        Me.Classcode.OptionsColumn.AllowFocus = False
        Me.Classcode.OptionsColumn.ReadOnly = True
        Me.Classcode.OptionsFilter.AllowAutoFilter = False
        Me.Classcode.OptionsFilter.AllowFilter = False
        Me.Classcode.Visible = True
        Me.Classcode.VisibleIndex = 14
        '
        'Stmodel
        '
        Me.Stmodel.Caption = "Stmodel"
        Me.Stmodel.FieldName = "Stmodel"
        Me.Stmodel.Name = "Stmodel"
        Me.Stmodel.OptionsColumn.AllowEdit = False
        Me.Stmodel.OptionsColumn.AllowFocus = False
        Me.Stmodel.OptionsColumn.ReadOnly = True
        Me.Stmodel.OptionsFilter.AllowAutoFilter = False
        Me.Stmodel.OptionsFilter.AllowFilter = False
        Me.Stmodel.Visible = True
        Me.Stmodel.VisibleIndex = 15
        '
        'Stsize
        '
        Me.Stsize.Caption = "Stsize"
        Me.Stsize.FieldName = "Stsize"
        Me.Stsize.Name = "Stsize"
        Me.Stsize.OptionsColumn.AllowEdit = False
        Me.Stsize.OptionsColumn.AllowFocus = False
        Me.Stsize.OptionsColumn.ReadOnly = True
        Me.Stsize.OptionsFilter.AllowAutoFilter = False
        Me.Stsize.OptionsFilter.AllowFilter = False
        Me.Stsize.Visible = True
        Me.Stsize.VisibleIndex = 16
        '
        'SNtype
        '
        Me.SNtype.Caption = "SNtype"
        Me.SNtype.FieldName = "SNtype"
        Me.SNtype.Name = "SNtype"
        Me.SNtype.OptionsColumn.AllowEdit = False
        Me.SNtype.OptionsColumn.AllowFocus = False
        Me.SNtype.OptionsColumn.ReadOnly = True
        Me.SNtype.OptionsFilter.AllowAutoFilter = False
        Me.SNtype.OptionsFilter.AllowFilter = False
        Me.SNtype.Visible = True
        Me.SNtype.VisibleIndex = 17
        '
        'Stpicture
        '
        Me.Stpicture.Caption = "Stpicture"
        Me.Stpicture.FieldName = "Stpicture"
        Me.Stpicture.Name = "Stpicture"
        Me.Stpicture.OptionsColumn.AllowEdit = False
        Me.Stpicture.OptionsColumn.AllowFocus = False
        Me.Stpicture.OptionsColumn.ReadOnly = True
        Me.Stpicture.OptionsFilter.AllowAutoFilter = False
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
