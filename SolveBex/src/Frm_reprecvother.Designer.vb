Partial Class Frm_reprecvother
    Inherits System.Windows.Forms.Form


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_reprecvother))
        Dim XyDiagram7 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series21 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel61 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions61 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint61 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("OC1", New Object() {CType(15000, Double)})
        Dim Series22 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel62 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions62 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint62 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("OC2", New Object() {CType(30000, Double)})
        Dim Series23 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel63 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions63 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint63 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("OC3", New Object() {CType(10000, Double)})
        Dim Series24 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel64 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions64 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint64 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("OC4", New Object() {CType(22000, Double)})
        Dim Series25 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel65 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions65 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint65 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("OC5", New Object() {CType(48000, Double)})
        Dim SideBySideBarSeriesLabel66 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions66 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim ChartTitle9 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Dim XyDiagram8 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series26 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel67 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions67 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint67 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ม.ค", New Object() {CType(15000, Double)})
        Dim Series27 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel68 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions68 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint68 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.พ", New Object() {CType(10000, Double)})
        Dim Series28 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel69 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions69 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint69 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("มี.ค", New Object() {CType(20000, Double)})
        Dim Series29 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel70 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions70 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint70 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("เม.ษ", New Object() {CType(42000, Double)})
        Dim Series30 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel71 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions71 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint71 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("พ.ค", New Object() {CType(56000, Double)})
        Dim Series31 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel72 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions72 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint72 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("มิ.ย", New Object() {CType(8000, Double)})
        Dim Series32 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel73 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions73 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint73 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.ค", New Object() {CType(7120, Double)})
        Dim Series33 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel74 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions74 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint74 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ส.ค", New Object() {CType(43000, Double)})
        Dim Series34 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel75 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions75 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint75 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.ย", New Object() {CType(27000, Double)})
        Dim Series35 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel76 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions76 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint76 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ต.ค", New Object() {CType(10000, Double)})
        Dim Series36 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel77 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions77 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint77 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("พ.ย", New Object() {CType(42000, Double)})
        Dim Series37 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel78 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions78 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint78 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ธ.ค", New Object() {CType(34000, Double)})
        Dim SideBySideBarSeriesLabel79 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions79 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim ChartTitle10 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtYear = New System.Windows.Forms.MaskedTextBox()
        Me.TxtMulticode = New System.Windows.Forms.TextBox()
        Me.BtnMulticode = New System.Windows.Forms.Button()
        Me.LbYear = New System.Windows.Forms.Label()
        Me.LbMulticode = New System.Windows.Forms.Label()
        Me.BtnLocationrefresh = New System.Windows.Forms.Button()
        Me.LbLocationcode = New System.Windows.Forms.Label()
        Me.ComboLocationcode = New System.Windows.Forms.ComboBox()
        Me.TxtMultiend = New System.Windows.Forms.TextBox()
        Me.BtnSeekEnd = New System.Windows.Forms.Button()
        Me.LbMultiend = New System.Windows.Forms.Label()
        Me.TxtMultibegin = New System.Windows.Forms.TextBox()
        Me.BtnSeekBegin = New System.Windows.Forms.Button()
        Me.LbMultibegin = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton17 = New System.Windows.Forms.RadioButton()
        Me.RadioButton16 = New System.Windows.Forms.RadioButton()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.LbEndday = New System.Windows.Forms.Label()
        Me.LbBeginday = New System.Windows.Forms.Label()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.BtnStgrouprefresh = New System.Windows.Forms.Button()
        Me.LbStgroupcode = New System.Windows.Forms.Label()
        Me.ComboStgroupcode = New System.Windows.Forms.ComboBox()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BtnPrintSaleyear = New System.Windows.Forms.Button()
        Me.BtnGenSaleyear = New System.Windows.Forms.Button()
        Me.TxtSaleyear = New System.Windows.Forms.TextBox()
        Me.LbSaleyear = New System.Windows.Forms.Label()
        Me.ChartYearSummarybytype = New DevExpress.XtraCharts.ChartControl()
        Me.ChartYearSummary = New DevExpress.XtraCharts.ChartControl()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LbTotalall = New System.Windows.Forms.Label()
        Me.TxtTotalall = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxtTotaldoc = New System.Windows.Forms.Label()
        Me.LbTotaldoc = New System.Windows.Forms.Label()
        Me.RadioButton18 = New System.Windows.Forms.RadioButton()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.ChartYearSummarybytype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartYearSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel73, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel74, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel75, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel76, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel77, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel79, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripClear, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1739, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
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
        'ToolStripClear
        '
        Me.ToolStripClear.Image = CType(resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)  "
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 810)
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.TxtYear)
        Me.TabPage1.Controls.Add(Me.TxtMulticode)
        Me.TabPage1.Controls.Add(Me.BtnMulticode)
        Me.TabPage1.Controls.Add(Me.LbYear)
        Me.TabPage1.Controls.Add(Me.LbMulticode)
        Me.TabPage1.Controls.Add(Me.BtnLocationrefresh)
        Me.TabPage1.Controls.Add(Me.LbLocationcode)
        Me.TabPage1.Controls.Add(Me.ComboLocationcode)
        Me.TabPage1.Controls.Add(Me.TxtMultiend)
        Me.TabPage1.Controls.Add(Me.BtnSeekEnd)
        Me.TabPage1.Controls.Add(Me.LbMultiend)
        Me.TabPage1.Controls.Add(Me.TxtMultibegin)
        Me.TabPage1.Controls.Add(Me.BtnSeekBegin)
        Me.TabPage1.Controls.Add(Me.LbMultibegin)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.LbEndday)
        Me.TabPage1.Controls.Add(Me.LbBeginday)
        Me.TabPage1.Controls.Add(Me.TxtEndday)
        Me.TabPage1.Controls.Add(Me.TxtBeginday)
        Me.TabPage1.Controls.Add(Me.ProgressBar)
        Me.TabPage1.Controls.Add(Me.BtnStgrouprefresh)
        Me.TabPage1.Controls.Add(Me.LbStgroupcode)
        Me.TabPage1.Controls.Add(Me.ComboStgroupcode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "รายงาน"
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(695, 216)
        Me.TxtYear.Mask = "0000"
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(157, 20)
        Me.TxtYear.TabIndex = 7
        '
        'TxtMulticode
        '
        Me.TxtMulticode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMulticode.Location = New System.Drawing.Point(695, 190)
        Me.TxtMulticode.MaxLength = 30
        Me.TxtMulticode.Name = "TxtMulticode"
        Me.TxtMulticode.Size = New System.Drawing.Size(157, 20)
        Me.TxtMulticode.TabIndex = 6
        '
        'BtnMulticode
        '
        Me.BtnMulticode.Image = CType(resources.GetObject("BtnMulticode.Image"), System.Drawing.Image)
        Me.BtnMulticode.Location = New System.Drawing.Point(858, 188)
        Me.BtnMulticode.Name = "BtnMulticode"
        Me.BtnMulticode.Size = New System.Drawing.Size(27, 23)
        Me.BtnMulticode.TabIndex = 205
        Me.BtnMulticode.TabStop = False
        Me.BtnMulticode.UseVisualStyleBackColor = True
        '
        'LbYear
        '
        Me.LbYear.AutoSize = True
        Me.LbYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbYear.Location = New System.Drawing.Point(590, 219)
        Me.LbYear.Name = "LbYear"
        Me.LbYear.Size = New System.Drawing.Size(43, 13)
        Me.LbYear.TabIndex = 203
        Me.LbYear.Text = "ประจำปี"
        '
        'LbMulticode
        '
        Me.LbMulticode.AutoSize = True
        Me.LbMulticode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMulticode.Location = New System.Drawing.Point(590, 193)
        Me.LbMulticode.Name = "LbMulticode"
        Me.LbMulticode.Size = New System.Drawing.Size(26, 13)
        Me.LbMulticode.TabIndex = 202
        Me.LbMulticode.Text = "รหัส"
        '
        'BtnLocationrefresh
        '
        Me.BtnLocationrefresh.Image = CType(resources.GetObject("BtnLocationrefresh.Image"), System.Drawing.Image)
        Me.BtnLocationrefresh.Location = New System.Drawing.Point(858, 134)
        Me.BtnLocationrefresh.Name = "BtnLocationrefresh"
        Me.BtnLocationrefresh.Size = New System.Drawing.Size(27, 23)
        Me.BtnLocationrefresh.TabIndex = 201
        Me.BtnLocationrefresh.TabStop = False
        Me.BtnLocationrefresh.UseVisualStyleBackColor = True
        '
        'LbLocationcode
        '
        Me.LbLocationcode.AutoSize = True
        Me.LbLocationcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbLocationcode.Location = New System.Drawing.Point(590, 139)
        Me.LbLocationcode.Name = "LbLocationcode"
        Me.LbLocationcode.Size = New System.Drawing.Size(70, 13)
        Me.LbLocationcode.TabIndex = 200
        Me.LbLocationcode.Text = "รหัสคลังสินค้า"
        '
        'ComboLocationcode
        '
        Me.ComboLocationcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLocationcode.FormattingEnabled = True
        Me.ComboLocationcode.Location = New System.Drawing.Point(695, 136)
        Me.ComboLocationcode.Name = "ComboLocationcode"
        Me.ComboLocationcode.Size = New System.Drawing.Size(157, 21)
        Me.ComboLocationcode.TabIndex = 4
        '
        'TxtMultiend
        '
        Me.TxtMultiend.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMultiend.Location = New System.Drawing.Point(695, 110)
        Me.TxtMultiend.MaxLength = 30
        Me.TxtMultiend.Name = "TxtMultiend"
        Me.TxtMultiend.Size = New System.Drawing.Size(157, 20)
        Me.TxtMultiend.TabIndex = 3
        '
        'BtnSeekEnd
        '
        Me.BtnSeekEnd.Image = CType(resources.GetObject("BtnSeekEnd.Image"), System.Drawing.Image)
        Me.BtnSeekEnd.Location = New System.Drawing.Point(858, 108)
        Me.BtnSeekEnd.Name = "BtnSeekEnd"
        Me.BtnSeekEnd.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekEnd.TabIndex = 190
        Me.BtnSeekEnd.TabStop = False
        Me.BtnSeekEnd.UseVisualStyleBackColor = True
        '
        'LbMultiend
        '
        Me.LbMultiend.AutoSize = True
        Me.LbMultiend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMultiend.Location = New System.Drawing.Point(590, 113)
        Me.LbMultiend.Name = "LbMultiend"
        Me.LbMultiend.Size = New System.Drawing.Size(38, 13)
        Me.LbMultiend.TabIndex = 191
        Me.LbMultiend.Text = "ถึงรหัส"
        '
        'TxtMultibegin
        '
        Me.TxtMultibegin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMultibegin.Location = New System.Drawing.Point(695, 84)
        Me.TxtMultibegin.MaxLength = 30
        Me.TxtMultibegin.Name = "TxtMultibegin"
        Me.TxtMultibegin.Size = New System.Drawing.Size(157, 20)
        Me.TxtMultibegin.TabIndex = 2
        '
        'BtnSeekBegin
        '
        Me.BtnSeekBegin.Image = CType(resources.GetObject("BtnSeekBegin.Image"), System.Drawing.Image)
        Me.BtnSeekBegin.Location = New System.Drawing.Point(858, 82)
        Me.BtnSeekBegin.Name = "BtnSeekBegin"
        Me.BtnSeekBegin.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekBegin.TabIndex = 187
        Me.BtnSeekBegin.TabStop = False
        Me.BtnSeekBegin.UseVisualStyleBackColor = True
        '
        'LbMultibegin
        '
        Me.LbMultibegin.AutoSize = True
        Me.LbMultibegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMultibegin.Location = New System.Drawing.Point(590, 87)
        Me.LbMultibegin.Name = "LbMultibegin"
        Me.LbMultibegin.Size = New System.Drawing.Size(53, 13)
        Me.LbMultibegin.TabIndex = 188
        Me.LbMultibegin.Text = "ตั้งแต่รหัส"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton18)
        Me.GroupBox1.Controls.Add(Me.RadioButton17)
        Me.GroupBox1.Controls.Add(Me.RadioButton16)
        Me.GroupBox1.Controls.Add(Me.RadioButton15)
        Me.GroupBox1.Controls.Add(Me.RadioButton13)
        Me.GroupBox1.Controls.Add(Me.RadioButton14)
        Me.GroupBox1.Controls.Add(Me.RadioButton12)
        Me.GroupBox1.Controls.Add(Me.RadioButton11)
        Me.GroupBox1.Controls.Add(Me.RadioButton10)
        Me.GroupBox1.Controls.Add(Me.RadioButton9)
        Me.GroupBox1.Controls.Add(Me.RadioButton8)
        Me.GroupBox1.Controls.Add(Me.RadioButton7)
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(510, 753)
        Me.GroupBox1.TabIndex = 186
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "เลือกชนิดรายงาน"
        '
        'RadioButton17
        '
        Me.RadioButton17.AutoSize = True
        Me.RadioButton17.Location = New System.Drawing.Point(11, 395)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(258, 17)
        Me.RadioButton17.TabIndex = 22
        Me.RadioButton17.TabStop = True
        Me.RadioButton17.Text = "รายงานวิเคราะห์การรับสินค้าอื่นๆตามรหัสพนักงาน"
        Me.RadioButton17.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.Location = New System.Drawing.Point(11, 372)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(280, 17)
        Me.RadioButton16.TabIndex = 21
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.Text = "รายงานวิเคราะห์การรับสินค้าอื่นๆตามรหัสเหตุผลการรับ"
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Location = New System.Drawing.Point(11, 349)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(258, 17)
        Me.RadioButton15.TabIndex = 20
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "รายงานวิเคราะห์การรับสินค้าอื่นๆตามรหัสโครงการ"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(11, 303)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(248, 17)
        Me.RadioButton13.TabIndex = 19
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Text = "รายงานรายละเอียดการรับสินค้าอื่นๆตามรหัสคลัง"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Location = New System.Drawing.Point(11, 326)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(261, 17)
        Me.RadioButton14.TabIndex = 18
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "รายงานรายละเอียดการรับสินค้าอื่นๆตามรหัสการรับ"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(11, 280)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(271, 17)
        Me.RadioButton12.TabIndex = 17
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "รายงานรายละเอียดการรับสินค้าอื่นๆตามรหัสโครงการ"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(11, 257)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(256, 17)
        Me.RadioButton11.TabIndex = 16
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "รายงานรายละเอียดการรับสินค้าอื่นๆตามรหัสสินค้า"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(11, 234)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(276, 17)
        Me.RadioButton10.TabIndex = 15
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "รายงานรายละเอียดการรับสินค้าอื่นๆตามรหัสกลุ่มสินค้า"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(11, 211)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(271, 17)
        Me.RadioButton9.TabIndex = 14
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "รายงานรายละเอียดการรับสินค้าอื่นๆตามรหัสพนักงาน"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(11, 188)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(235, 17)
        Me.RadioButton8.TabIndex = 13
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "รายงานรายละเอียดการรับสินค้าอื่นๆประจำวัน"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(11, 165)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(216, 17)
        Me.RadioButton7.TabIndex = 12
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "รายงานการรับ Series สินค้าอื่นๆประจำวัน"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(11, 142)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(178, 17)
        Me.RadioButton6.TabIndex = 11
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "รายงานยอดรับตามรหัสกลุ่มสินค้า"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 27)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(200, 17)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "รายงานสรุปการรับสินค้าอื่นๆประจำวัน"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(11, 50)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(236, 17)
        Me.RadioButton2.TabIndex = 7
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "รายงานสรุปการรับสินค้าอื่นๆตามรหัสพนักงาน"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(11, 73)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(236, 17)
        Me.RadioButton3.TabIndex = 8
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "รายงานสรุปการรับสินค้าอื่นๆตามรหัสโครงการ"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(11, 96)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(258, 17)
        Me.RadioButton4.TabIndex = 9
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "รายงานสรุปการรับสินค้าอื่นๆตามรหัสเหตุผลการรับ"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(11, 119)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(150, 17)
        Me.RadioButton5.TabIndex = 10
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "รายงานยอดรับตามรหัสคลัง"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'LbEndday
        '
        Me.LbEndday.AutoSize = True
        Me.LbEndday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndday.Location = New System.Drawing.Point(590, 61)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(40, 13)
        Me.LbEndday.TabIndex = 184
        Me.LbEndday.Text = "ถึงวันที่"
        '
        'LbBeginday
        '
        Me.LbBeginday.AutoSize = True
        Me.LbBeginday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginday.Location = New System.Drawing.Point(590, 35)
        Me.LbBeginday.Name = "LbBeginday"
        Me.LbBeginday.Size = New System.Drawing.Size(55, 13)
        Me.LbBeginday.TabIndex = 183
        Me.LbBeginday.Text = "ตั้งแต่วันที่"
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = Nothing
        Me.TxtEndday.Location = New System.Drawing.Point(695, 58)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtEndday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtEndday.Size = New System.Drawing.Size(157, 20)
        Me.TxtEndday.TabIndex = 1
        '
        'TxtBeginday
        '
        Me.TxtBeginday.EditValue = Nothing
        Me.TxtBeginday.Location = New System.Drawing.Point(695, 32)
        Me.TxtBeginday.Name = "TxtBeginday"
        Me.TxtBeginday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtBeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtBeginday.Size = New System.Drawing.Size(157, 20)
        Me.TxtBeginday.TabIndex = 0
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(8, 765)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(982, 12)
        Me.ProgressBar.TabIndex = 180
        '
        'BtnStgrouprefresh
        '
        Me.BtnStgrouprefresh.Image = CType(resources.GetObject("BtnStgrouprefresh.Image"), System.Drawing.Image)
        Me.BtnStgrouprefresh.Location = New System.Drawing.Point(858, 161)
        Me.BtnStgrouprefresh.Name = "BtnStgrouprefresh"
        Me.BtnStgrouprefresh.Size = New System.Drawing.Size(27, 23)
        Me.BtnStgrouprefresh.TabIndex = 16
        Me.BtnStgrouprefresh.TabStop = False
        Me.BtnStgrouprefresh.UseVisualStyleBackColor = True
        '
        'LbStgroupcode
        '
        Me.LbStgroupcode.AutoSize = True
        Me.LbStgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStgroupcode.Location = New System.Drawing.Point(590, 166)
        Me.LbStgroupcode.Name = "LbStgroupcode"
        Me.LbStgroupcode.Size = New System.Drawing.Size(53, 13)
        Me.LbStgroupcode.TabIndex = 14
        Me.LbStgroupcode.Text = "กลุ่มสินค้า"
        '
        'ComboStgroupcode
        '
        Me.ComboStgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStgroupcode.FormattingEnabled = True
        Me.ComboStgroupcode.Location = New System.Drawing.Point(695, 163)
        Me.ComboStgroupcode.Name = "ComboStgroupcode"
        Me.ComboStgroupcode.Size = New System.Drawing.Size(157, 21)
        Me.ComboStgroupcode.TabIndex = 5
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "bar-chart.png")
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
        Me.TabControlFHD.TabIndex = 186
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Controls.Add(Me.ChartYearSummarybytype)
        Me.TabPage4.Controls.Add(Me.ChartYearSummary)
        Me.TabPage4.Controls.Add(Me.Panel2)
        Me.TabPage4.Controls.Add(Me.Panel1)
        Me.TabPage4.ImageIndex = 1
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(727, 783)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "ข้อมูลเชิงสถิติ"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.Panel4.Controls.Add(Me.BtnPrintSaleyear)
        Me.Panel4.Controls.Add(Me.BtnGenSaleyear)
        Me.Panel4.Controls.Add(Me.TxtSaleyear)
        Me.Panel4.Controls.Add(Me.LbSaleyear)
        Me.Panel4.Location = New System.Drawing.Point(6, 112)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(715, 40)
        Me.Panel4.TabIndex = 125
        '
        'BtnPrintSaleyear
        '
        Me.BtnPrintSaleyear.Image = CType(resources.GetObject("BtnPrintSaleyear.Image"), System.Drawing.Image)
        Me.BtnPrintSaleyear.Location = New System.Drawing.Point(297, 7)
        Me.BtnPrintSaleyear.Name = "BtnPrintSaleyear"
        Me.BtnPrintSaleyear.Size = New System.Drawing.Size(38, 28)
        Me.BtnPrintSaleyear.TabIndex = 300
        Me.BtnPrintSaleyear.Tag = ""
        Me.BtnPrintSaleyear.UseVisualStyleBackColor = True
        '
        'BtnGenSaleyear
        '
        Me.BtnGenSaleyear.Image = CType(resources.GetObject("BtnGenSaleyear.Image"), System.Drawing.Image)
        Me.BtnGenSaleyear.Location = New System.Drawing.Point(253, 7)
        Me.BtnGenSaleyear.Name = "BtnGenSaleyear"
        Me.BtnGenSaleyear.Size = New System.Drawing.Size(38, 28)
        Me.BtnGenSaleyear.TabIndex = 299
        Me.BtnGenSaleyear.Tag = ""
        Me.BtnGenSaleyear.UseVisualStyleBackColor = True
        '
        'TxtSaleyear
        '
        Me.TxtSaleyear.Location = New System.Drawing.Point(80, 11)
        Me.TxtSaleyear.Name = "TxtSaleyear"
        Me.TxtSaleyear.Size = New System.Drawing.Size(167, 20)
        Me.TxtSaleyear.TabIndex = 297
        '
        'LbSaleyear
        '
        Me.LbSaleyear.AutoSize = True
        Me.LbSaleyear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaleyear.Location = New System.Drawing.Point(3, 12)
        Me.LbSaleyear.Name = "LbSaleyear"
        Me.LbSaleyear.Size = New System.Drawing.Size(71, 16)
        Me.LbSaleyear.TabIndex = 298
        Me.LbSaleyear.Text = "ข้อมูลประจำปี"
        '
        'ChartYearSummarybytype
        '
        Me.ChartYearSummarybytype.CrosshairOptions.ArgumentLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ChartYearSummarybytype.CrosshairOptions.ValueLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        XyDiagram7.AxisX.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram7.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram7.AxisX.Range.SideMarginsEnabled = True
        XyDiagram7.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram7.AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram7.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram7.AxisY.Range.SideMarginsEnabled = True
        XyDiagram7.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartYearSummarybytype.Diagram = XyDiagram7
        Me.ChartYearSummarybytype.EmptyChartText.Antialiasing = False
        Me.ChartYearSummarybytype.Legend.AlignmentHorizontal = DevExpress.XtraCharts.LegendAlignmentHorizontal.Center
        Me.ChartYearSummarybytype.Legend.AlignmentVertical = DevExpress.XtraCharts.LegendAlignmentVertical.BottomOutside
        Me.ChartYearSummarybytype.Legend.Direction = DevExpress.XtraCharts.LegendDirection.LeftToRight
        Me.ChartYearSummarybytype.Legend.EquallySpacedItems = False
        Me.ChartYearSummarybytype.Legend.Visible = False
        Me.ChartYearSummarybytype.Location = New System.Drawing.Point(6, 469)
        Me.ChartYearSummarybytype.Name = "ChartYearSummarybytype"
        Me.ChartYearSummarybytype.PaletteName = "Module"
        Me.ChartYearSummarybytype.PaletteRepository.Add("New Color", New DevExpress.XtraCharts.Palette("New Color", DevExpress.XtraCharts.PaletteScaleMode.Repeat, New DevExpress.XtraCharts.PaletteEntry() {New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.Silver, System.Drawing.Color.Silver)}))
        SideBySideBarSeriesLabel61.LineVisible = True
        PointOptions61.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions61.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel61.PointOptions = PointOptions61
        Series21.Label = SideBySideBarSeriesLabel61
        Series21.Name = "OC1"
        Series21.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint61})
        SideBySideBarSeriesLabel62.LineVisible = True
        PointOptions62.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions62.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel62.PointOptions = PointOptions62
        Series22.Label = SideBySideBarSeriesLabel62
        Series22.Name = "OC2"
        Series22.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint62})
        SideBySideBarSeriesLabel63.LineVisible = True
        PointOptions63.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions63.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel63.PointOptions = PointOptions63
        Series23.Label = SideBySideBarSeriesLabel63
        Series23.Name = "OC3"
        Series23.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint63})
        SideBySideBarSeriesLabel64.LineVisible = True
        PointOptions64.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions64.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel64.PointOptions = PointOptions64
        Series24.Label = SideBySideBarSeriesLabel64
        Series24.Name = "OC4"
        Series24.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint64})
        SideBySideBarSeriesLabel65.LineVisible = True
        PointOptions65.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions65.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel65.PointOptions = PointOptions65
        Series25.Label = SideBySideBarSeriesLabel65
        Series25.Name = "OC5"
        Series25.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint65})
        Me.ChartYearSummarybytype.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series21, Series22, Series23, Series24, Series25}
        SideBySideBarSeriesLabel66.LineVisible = True
        PointOptions66.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions66.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel66.PointOptions = PointOptions66
        Me.ChartYearSummarybytype.SeriesTemplate.Label = SideBySideBarSeriesLabel66
        Me.ChartYearSummarybytype.Size = New System.Drawing.Size(715, 308)
        Me.ChartYearSummarybytype.TabIndex = 124
        ChartTitle9.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartTitle9.Text = "สรุปยอดเงินการเบิกสินค้าประจำปีตามประเภทการเบิก"
        Me.ChartYearSummarybytype.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle9})
        '
        'ChartYearSummary
        '
        Me.ChartYearSummary.CrosshairOptions.ArgumentLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ChartYearSummary.CrosshairOptions.ValueLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        XyDiagram8.AxisX.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram8.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram8.AxisX.Range.SideMarginsEnabled = True
        XyDiagram8.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram8.AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram8.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram8.AxisY.Range.SideMarginsEnabled = True
        XyDiagram8.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartYearSummary.Diagram = XyDiagram8
        Me.ChartYearSummary.EmptyChartText.Antialiasing = False
        Me.ChartYearSummary.Legend.AlignmentHorizontal = DevExpress.XtraCharts.LegendAlignmentHorizontal.Center
        Me.ChartYearSummary.Legend.AlignmentVertical = DevExpress.XtraCharts.LegendAlignmentVertical.BottomOutside
        Me.ChartYearSummary.Legend.Direction = DevExpress.XtraCharts.LegendDirection.LeftToRight
        Me.ChartYearSummary.Legend.EquallySpacedItems = False
        Me.ChartYearSummary.Legend.Visible = False
        Me.ChartYearSummary.Location = New System.Drawing.Point(6, 155)
        Me.ChartYearSummary.Name = "ChartYearSummary"
        Me.ChartYearSummary.PaletteName = "Office"
        Me.ChartYearSummary.PaletteRepository.Add("New Color", New DevExpress.XtraCharts.Palette("New Color", DevExpress.XtraCharts.PaletteScaleMode.Repeat, New DevExpress.XtraCharts.PaletteEntry() {New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.Silver, System.Drawing.Color.Silver)}))
        SideBySideBarSeriesLabel67.LineVisible = True
        PointOptions67.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions67.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel67.PointOptions = PointOptions67
        Series26.Label = SideBySideBarSeriesLabel67
        Series26.Name = "Jan"
        Series26.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint67})
        SideBySideBarSeriesLabel68.LineVisible = True
        PointOptions68.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions68.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel68.PointOptions = PointOptions68
        Series27.Label = SideBySideBarSeriesLabel68
        Series27.Name = "Feb"
        Series27.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint68})
        SideBySideBarSeriesLabel69.LineVisible = True
        PointOptions69.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions69.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel69.PointOptions = PointOptions69
        Series28.Label = SideBySideBarSeriesLabel69
        Series28.Name = "Mar"
        Series28.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint69})
        SideBySideBarSeriesLabel70.LineVisible = True
        PointOptions70.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions70.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel70.PointOptions = PointOptions70
        Series29.Label = SideBySideBarSeriesLabel70
        Series29.Name = "Apr"
        Series29.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint70})
        SideBySideBarSeriesLabel71.LineVisible = True
        PointOptions71.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions71.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel71.PointOptions = PointOptions71
        Series30.Label = SideBySideBarSeriesLabel71
        Series30.Name = "May"
        Series30.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint71})
        SideBySideBarSeriesLabel72.LineVisible = True
        PointOptions72.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions72.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel72.PointOptions = PointOptions72
        Series31.Label = SideBySideBarSeriesLabel72
        Series31.Name = "Jun"
        Series31.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint72})
        SideBySideBarSeriesLabel73.LineVisible = True
        PointOptions73.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions73.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel73.PointOptions = PointOptions73
        Series32.Label = SideBySideBarSeriesLabel73
        Series32.Name = "Jul"
        Series32.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint73})
        SideBySideBarSeriesLabel74.LineVisible = True
        PointOptions74.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions74.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel74.PointOptions = PointOptions74
        Series33.Label = SideBySideBarSeriesLabel74
        Series33.Name = "Aug"
        Series33.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint74})
        SideBySideBarSeriesLabel75.LineVisible = True
        PointOptions75.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions75.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel75.PointOptions = PointOptions75
        Series34.Label = SideBySideBarSeriesLabel75
        Series34.Name = "Sep"
        Series34.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint75})
        SideBySideBarSeriesLabel76.LineVisible = True
        PointOptions76.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions76.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel76.PointOptions = PointOptions76
        Series35.Label = SideBySideBarSeriesLabel76
        Series35.Name = "Oct"
        Series35.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint76})
        SideBySideBarSeriesLabel77.LineVisible = True
        PointOptions77.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions77.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel77.PointOptions = PointOptions77
        Series36.Label = SideBySideBarSeriesLabel77
        Series36.Name = "Nov"
        Series36.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint77})
        SideBySideBarSeriesLabel78.LineVisible = True
        PointOptions78.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions78.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel78.PointOptions = PointOptions78
        Series37.Label = SideBySideBarSeriesLabel78
        Series37.Name = "Dec"
        Series37.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint78})
        Me.ChartYearSummary.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series26, Series27, Series28, Series29, Series30, Series31, Series32, Series33, Series34, Series35, Series36, Series37}
        SideBySideBarSeriesLabel79.LineVisible = True
        PointOptions79.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions79.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel79.PointOptions = PointOptions79
        Me.ChartYearSummary.SeriesTemplate.Label = SideBySideBarSeriesLabel79
        Me.ChartYearSummary.Size = New System.Drawing.Size(715, 308)
        Me.ChartYearSummary.TabIndex = 123
        ChartTitle10.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartTitle10.Text = "สรุปยอดเงินการเบิกสินค้าประจำปี"
        Me.ChartYearSummary.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle10})
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel2.Controls.Add(Me.LbTotalall)
        Me.Panel2.Controls.Add(Me.TxtTotalall)
        Me.Panel2.Location = New System.Drawing.Point(366, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(353, 100)
        Me.Panel2.TabIndex = 1
        '
        'LbTotalall
        '
        Me.LbTotalall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalall.Location = New System.Drawing.Point(0, 9)
        Me.LbTotalall.Name = "LbTotalall"
        Me.LbTotalall.Size = New System.Drawing.Size(353, 16)
        Me.LbTotalall.TabIndex = 2
        Me.LbTotalall.Text = "ยอดเงินการเบิกสินค้าประจำปี"
        Me.LbTotalall.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtTotalall
        '
        Me.TxtTotalall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtTotalall.Location = New System.Drawing.Point(0, 47)
        Me.TxtTotalall.Name = "TxtTotalall"
        Me.TxtTotalall.Size = New System.Drawing.Size(353, 24)
        Me.TxtTotalall.TabIndex = 1
        Me.TxtTotalall.Text = "0"
        Me.TxtTotalall.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightPink
        Me.Panel1.Controls.Add(Me.TxtTotaldoc)
        Me.Panel1.Controls.Add(Me.LbTotaldoc)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(354, 100)
        Me.Panel1.TabIndex = 0
        '
        'TxtTotaldoc
        '
        Me.TxtTotaldoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtTotaldoc.Location = New System.Drawing.Point(6, 47)
        Me.TxtTotaldoc.Name = "TxtTotaldoc"
        Me.TxtTotaldoc.Size = New System.Drawing.Size(348, 24)
        Me.TxtTotaldoc.TabIndex = 1
        Me.TxtTotaldoc.Text = "0"
        Me.TxtTotaldoc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbTotaldoc
        '
        Me.LbTotaldoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaldoc.Location = New System.Drawing.Point(3, 9)
        Me.LbTotaldoc.Name = "LbTotaldoc"
        Me.LbTotaldoc.Size = New System.Drawing.Size(351, 16)
        Me.LbTotaldoc.TabIndex = 0
        Me.LbTotaldoc.Text = "จำนวนเอกสารการเช็คสินค้าประจำปี"
        Me.LbTotaldoc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RadioButton18
        '
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.Location = New System.Drawing.Point(11, 418)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(242, 17)
        Me.RadioButton18.TabIndex = 23
        Me.RadioButton18.TabStop = True
        Me.RadioButton18.Text = "รายงานการรับ Lot Number สินค้าอื่นๆประจำวัน"
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'Frm_reprecvother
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
        Me.Name = "Frm_reprecvother"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "รายงานการรับสินค้าอื่นๆ"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(XyDiagram7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartYearSummarybytype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XyDiagram8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel74, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel76, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel79, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartYearSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
