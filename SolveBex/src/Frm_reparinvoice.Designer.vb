Partial Class Frm_reparinvoice
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_reparinvoice))
        Dim XyDiagram2 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram
        Dim Series19 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel19 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions19 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint37 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ม.ค", New Object() {-30.0R})
        Dim Series24 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel24 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions24 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint42 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.พ", New Object() {21.0R})
        Dim Series29 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel29 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions29 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint47 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("มี.ค", New Object() {15.0R})
        Dim Series30 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel30 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions30 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint48 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("เม.ย", New Object() {19.0R})
        Dim Series31 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel31 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions31 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint49 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("พ.ค", New Object() {5.0R})
        Dim Series32 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel32 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions32 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint50 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("มิ.ย", New Object() {27.0R})
        Dim Series33 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel33 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions33 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint51 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.ค", New Object() {21.0R})
        Dim Series34 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel34 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions34 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint52 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ส.ค", New Object() {8.0R})
        Dim Series35 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel35 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions35 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint53 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.ย", New Object() {16.0R})
        Dim Series36 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel36 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions36 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint54 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ต.ค", New Object() {29.0R})
        Dim Series37 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel37 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions37 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint55 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("พ.ย", New Object() {31.0R})
        Dim Series38 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel38 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions38 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint56 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ธ.ค", New Object() {17.0R})
        Dim SideBySideBarSeriesLabel39 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions39 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim ChartTitle11 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle
        Dim XyDiagram4 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram
        Dim Series40 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel40 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions40 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint57 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ม.ค", New Object() {-30.0R})
        Dim Series41 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel41 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions41 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint58 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.พ", New Object() {21.0R})
        Dim Series42 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel42 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions42 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint59 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("มี.ค", New Object() {15.0R})
        Dim Series43 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel43 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions43 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint60 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("เม.ย", New Object() {19.0R})
        Dim Series44 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel44 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions44 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint61 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("พ.ค", New Object() {5.0R})
        Dim Series45 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel45 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions45 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint62 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("มิ.ย", New Object() {27.0R})
        Dim Series46 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel46 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions46 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint63 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.ค", New Object() {21.0R})
        Dim Series47 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel47 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions47 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint64 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ส.ค", New Object() {8.0R})
        Dim Series48 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel48 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions48 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint65 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.ย", New Object() {16.0R})
        Dim Series49 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel49 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions49 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint66 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ต.ค", New Object() {29.0R})
        Dim Series50 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel50 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions50 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint67 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("พ.ย", New Object() {31.0R})
        Dim Series51 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel51 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions51 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint68 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ธ.ค", New Object() {17.0R})
        Dim SideBySideBarSeriesLabel52 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions52 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim ChartTitle12 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.TxtMultiend = New System.Windows.Forms.TextBox
        Me.BtnMultiEndcode = New System.Windows.Forms.Button
        Me.LbArcodeEnd = New System.Windows.Forms.Label
        Me.TxtMultibegin = New System.Windows.Forms.TextBox
        Me.BtnMultiBegincode = New System.Windows.Forms.Button
        Me.LbArcodeBegin = New System.Windows.Forms.Label
        Me.LbEndday = New System.Windows.Forms.Label
        Me.LbBeginday = New System.Windows.Forms.Label
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.ChartMonthlycount = New DevExpress.XtraCharts.ChartControl
        Me.ChartMonthlyamount = New DevExpress.XtraCharts.ChartControl
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.TxtTotalall = New System.Windows.Forms.Label
        Me.LbTotalall = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.BtnPrint = New System.Windows.Forms.Button
        Me.BtnGen = New System.Windows.Forms.Button
        Me.TxtYear = New System.Windows.Forms.TextBox
        Me.LbYear = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TxtCountdocno = New System.Windows.Forms.Label
        Me.LbCountdocno = New System.Windows.Forms.Label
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
        CType(Me.ChartMonthlycount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartMonthlyamount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel52, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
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
        Me.ToolStripPrint.Size = New System.Drawing.Size(81, 28)
        Me.ToolStripPrint.Text = "พิมพ์ (F5)"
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
        Me.ToolStripClear.Size = New System.Drawing.Size(74, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)"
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
        Me.TabPage1.Controls.Add(Me.ProgressBar)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.TxtMultiend)
        Me.TabPage1.Controls.Add(Me.BtnMultiEndcode)
        Me.TabPage1.Controls.Add(Me.LbArcodeEnd)
        Me.TabPage1.Controls.Add(Me.TxtMultibegin)
        Me.TabPage1.Controls.Add(Me.BtnMultiBegincode)
        Me.TabPage1.Controls.Add(Me.LbArcodeBegin)
        Me.TabPage1.Controls.Add(Me.LbEndday)
        Me.TabPage1.Controls.Add(Me.LbBeginday)
        Me.TabPage1.Controls.Add(Me.TxtEndday)
        Me.TabPage1.Controls.Add(Me.TxtBeginday)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "รายงาน"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(8, 765)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(982, 12)
        Me.ProgressBar.TabIndex = 217
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(510, 753)
        Me.GroupBox1.TabIndex = 186
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "เลือกชนิดรายงาน"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(6, 134)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(246, 17)
        Me.RadioButton6.TabIndex = 12
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "รายงานรายละเอียดใบแจ้งหนี้ที่ครบกำหนดชำระ"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 111)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(228, 17)
        Me.RadioButton5.TabIndex = 11
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "รายงานรายละเอียดใบแจ้งหนี้ตามรหัสลูกหนี้"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(170, 17)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "รายงานสรุปใบแจ้งหนี้ประจำวัน"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(6, 42)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(193, 17)
        Me.RadioButton2.TabIndex = 7
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "รายงานสรุปใบแจ้งหนี้ตามรหัสลูกหนี้"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 65)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(211, 17)
        Me.RadioButton3.TabIndex = 8
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "รายงานสรุปใบแจ้งหนี้ที่ครบกำหนดชำระ"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(6, 88)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(205, 17)
        Me.RadioButton4.TabIndex = 10
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "รายงานรายละเอียดใบแจ้งหนี้ประจำวัน"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'TxtMultiend
        '
        Me.TxtMultiend.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMultiend.Location = New System.Drawing.Point(697, 102)
        Me.TxtMultiend.MaxLength = 30
        Me.TxtMultiend.Name = "TxtMultiend"
        Me.TxtMultiend.Size = New System.Drawing.Size(157, 20)
        Me.TxtMultiend.TabIndex = 3
        '
        'BtnMultiEndcode
        '
        Me.BtnMultiEndcode.Image = CType(resources.GetObject("BtnMultiEndcode.Image"), System.Drawing.Image)
        Me.BtnMultiEndcode.Location = New System.Drawing.Point(857, 100)
        Me.BtnMultiEndcode.Name = "BtnMultiEndcode"
        Me.BtnMultiEndcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnMultiEndcode.TabIndex = 210
        Me.BtnMultiEndcode.TabStop = False
        Me.BtnMultiEndcode.UseVisualStyleBackColor = True
        '
        'LbArcodeEnd
        '
        Me.LbArcodeEnd.AutoSize = True
        Me.LbArcodeEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcodeEnd.Location = New System.Drawing.Point(590, 105)
        Me.LbArcodeEnd.Name = "LbArcodeEnd"
        Me.LbArcodeEnd.Size = New System.Drawing.Size(38, 13)
        Me.LbArcodeEnd.TabIndex = 211
        Me.LbArcodeEnd.Text = "ถึงรหัส"
        '
        'TxtMultibegin
        '
        Me.TxtMultibegin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMultibegin.Location = New System.Drawing.Point(697, 76)
        Me.TxtMultibegin.MaxLength = 30
        Me.TxtMultibegin.Name = "TxtMultibegin"
        Me.TxtMultibegin.Size = New System.Drawing.Size(157, 20)
        Me.TxtMultibegin.TabIndex = 2
        '
        'BtnMultiBegincode
        '
        Me.BtnMultiBegincode.Image = CType(resources.GetObject("BtnMultiBegincode.Image"), System.Drawing.Image)
        Me.BtnMultiBegincode.Location = New System.Drawing.Point(857, 74)
        Me.BtnMultiBegincode.Name = "BtnMultiBegincode"
        Me.BtnMultiBegincode.Size = New System.Drawing.Size(27, 23)
        Me.BtnMultiBegincode.TabIndex = 187
        Me.BtnMultiBegincode.TabStop = False
        Me.BtnMultiBegincode.UseVisualStyleBackColor = True
        '
        'LbArcodeBegin
        '
        Me.LbArcodeBegin.AutoSize = True
        Me.LbArcodeBegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcodeBegin.Location = New System.Drawing.Point(590, 79)
        Me.LbArcodeBegin.Name = "LbArcodeBegin"
        Me.LbArcodeBegin.Size = New System.Drawing.Size(54, 13)
        Me.LbArcodeBegin.TabIndex = 188
        Me.LbArcodeBegin.Text = "รหัสลูกหนี้"
        '
        'LbEndday
        '
        Me.LbEndday.AutoSize = True
        Me.LbEndday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndday.Location = New System.Drawing.Point(590, 53)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(40, 13)
        Me.LbEndday.TabIndex = 184
        Me.LbEndday.Text = "ถึงวันที่"
        '
        'LbBeginday
        '
        Me.LbBeginday.AutoSize = True
        Me.LbBeginday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginday.Location = New System.Drawing.Point(590, 27)
        Me.LbBeginday.Name = "LbBeginday"
        Me.LbBeginday.Size = New System.Drawing.Size(55, 13)
        Me.LbBeginday.TabIndex = 183
        Me.LbBeginday.Text = "ตั้งแต่วันที่"
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = Nothing
        Me.TxtEndday.Location = New System.Drawing.Point(697, 50)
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
        Me.TxtBeginday.Location = New System.Drawing.Point(697, 24)
        Me.TxtBeginday.Name = "TxtBeginday"
        Me.TxtBeginday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtBeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtBeginday.Size = New System.Drawing.Size(157, 20)
        Me.TxtBeginday.TabIndex = 0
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
        Me.TabControlFHD.TabIndex = 183
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.ChartMonthlycount)
        Me.TabPage4.Controls.Add(Me.ChartMonthlyamount)
        Me.TabPage4.Controls.Add(Me.Panel7)
        Me.TabPage4.Controls.Add(Me.Panel6)
        Me.TabPage4.Controls.Add(Me.Panel1)
        Me.TabPage4.ImageIndex = 1
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(727, 783)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "ข้อมูลเชิงสถิติ"
        '
        'ChartMonthlycount
        '
        Me.ChartMonthlycount.CrosshairOptions.ArgumentLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ChartMonthlycount.CrosshairOptions.ValueLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        XyDiagram2.AxisX.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram2.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram2.AxisX.Range.SideMarginsEnabled = True
        CType(XyDiagram2.AxisX, DevExpress.XtraCharts.Axis2D).VisibleInPanesSerializable = "-1"
        XyDiagram2.AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram2.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram2.AxisY.Range.SideMarginsEnabled = True
        CType(XyDiagram2.AxisY, DevExpress.XtraCharts.Axis2D).VisibleInPanesSerializable = "-1"
        Me.ChartMonthlycount.Diagram = XyDiagram2
        Me.ChartMonthlycount.EmptyChartText.Antialiasing = False
        Me.ChartMonthlycount.Legend.AlignmentHorizontal = DevExpress.XtraCharts.LegendAlignmentHorizontal.Center
        Me.ChartMonthlycount.Legend.AlignmentVertical = DevExpress.XtraCharts.LegendAlignmentVertical.BottomOutside
        Me.ChartMonthlycount.Legend.Direction = DevExpress.XtraCharts.LegendDirection.LeftToRight
        Me.ChartMonthlycount.Legend.EquallySpacedItems = False
        Me.ChartMonthlycount.Legend.Visible = False
        Me.ChartMonthlycount.Location = New System.Drawing.Point(7, 157)
        Me.ChartMonthlycount.Name = "ChartMonthlycount"
        Me.ChartMonthlycount.PaletteName = "Concourse"
        Me.ChartMonthlycount.PaletteRepository.Add("New Color", New DevExpress.XtraCharts.Palette("New Color", DevExpress.XtraCharts.PaletteScaleMode.Repeat, New DevExpress.XtraCharts.PaletteEntry() {New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.Silver, System.Drawing.Color.Silver)}))
        SideBySideBarSeriesLabel19.LineVisible = True
        PointOptions19.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions19.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel19.PointOptions = PointOptions19
        Series19.Label = SideBySideBarSeriesLabel19
        Series19.Name = "Jan"
        Series19.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint37})
        SideBySideBarSeriesLabel24.LineVisible = True
        PointOptions24.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions24.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel24.PointOptions = PointOptions24
        Series24.Label = SideBySideBarSeriesLabel24
        Series24.Name = "Fab"
        Series24.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint42})
        SideBySideBarSeriesLabel29.LineVisible = True
        PointOptions29.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions29.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel29.PointOptions = PointOptions29
        Series29.Label = SideBySideBarSeriesLabel29
        Series29.Name = "Mar"
        Series29.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint47})
        SideBySideBarSeriesLabel30.LineVisible = True
        PointOptions30.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions30.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel30.PointOptions = PointOptions30
        Series30.Label = SideBySideBarSeriesLabel30
        Series30.Name = "Apr"
        Series30.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint48})
        SideBySideBarSeriesLabel31.LineVisible = True
        PointOptions31.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions31.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel31.PointOptions = PointOptions31
        Series31.Label = SideBySideBarSeriesLabel31
        Series31.Name = "May"
        Series31.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint49})
        SideBySideBarSeriesLabel32.LineVisible = True
        PointOptions32.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions32.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel32.PointOptions = PointOptions32
        Series32.Label = SideBySideBarSeriesLabel32
        Series32.Name = "Jun"
        Series32.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint50})
        SideBySideBarSeriesLabel33.LineVisible = True
        PointOptions33.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions33.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel33.PointOptions = PointOptions33
        Series33.Label = SideBySideBarSeriesLabel33
        Series33.Name = "Jul"
        Series33.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint51})
        SideBySideBarSeriesLabel34.LineVisible = True
        PointOptions34.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions34.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel34.PointOptions = PointOptions34
        Series34.Label = SideBySideBarSeriesLabel34
        Series34.Name = "Aug"
        Series34.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint52})
        SideBySideBarSeriesLabel35.LineVisible = True
        PointOptions35.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions35.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel35.PointOptions = PointOptions35
        Series35.Label = SideBySideBarSeriesLabel35
        Series35.Name = "Sep"
        Series35.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint53})
        SideBySideBarSeriesLabel36.LineVisible = True
        PointOptions36.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions36.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel36.PointOptions = PointOptions36
        Series36.Label = SideBySideBarSeriesLabel36
        Series36.Name = "Oct"
        Series36.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint54})
        SideBySideBarSeriesLabel37.LineVisible = True
        PointOptions37.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions37.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel37.PointOptions = PointOptions37
        Series37.Label = SideBySideBarSeriesLabel37
        Series37.Name = "Nov"
        Series37.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint55})
        SideBySideBarSeriesLabel38.LineVisible = True
        PointOptions38.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions38.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel38.PointOptions = PointOptions38
        Series38.Label = SideBySideBarSeriesLabel38
        Series38.Name = "Dec"
        Series38.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint56})
        Me.ChartMonthlycount.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series19, Series24, Series29, Series30, Series31, Series32, Series33, Series34, Series35, Series36, Series37, Series38}
        SideBySideBarSeriesLabel39.LineVisible = True
        PointOptions39.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions39.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel39.PointOptions = PointOptions39
        Me.ChartMonthlycount.SeriesTemplate.Label = SideBySideBarSeriesLabel39
        Me.ChartMonthlycount.Size = New System.Drawing.Size(715, 309)
        Me.ChartMonthlycount.TabIndex = 128
        ChartTitle11.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartTitle11.Text = "สรุปจำนวนใบแจ้งหนี้ประจำปี"
        Me.ChartMonthlycount.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle11})
        '
        'ChartMonthlyamount
        '
        Me.ChartMonthlyamount.CrosshairOptions.ArgumentLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ChartMonthlyamount.CrosshairOptions.ValueLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        XyDiagram4.AxisX.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram4.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram4.AxisX.Range.SideMarginsEnabled = True
        CType(XyDiagram4.AxisX, DevExpress.XtraCharts.Axis2D).VisibleInPanesSerializable = "-1"
        XyDiagram4.AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram4.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram4.AxisY.Range.SideMarginsEnabled = True
        CType(XyDiagram4.AxisY, DevExpress.XtraCharts.Axis2D).VisibleInPanesSerializable = "-1"
        Me.ChartMonthlyamount.Diagram = XyDiagram4
        Me.ChartMonthlyamount.EmptyChartText.Antialiasing = False
        Me.ChartMonthlyamount.Legend.AlignmentHorizontal = DevExpress.XtraCharts.LegendAlignmentHorizontal.Center
        Me.ChartMonthlyamount.Legend.AlignmentVertical = DevExpress.XtraCharts.LegendAlignmentVertical.BottomOutside
        Me.ChartMonthlyamount.Legend.Direction = DevExpress.XtraCharts.LegendDirection.LeftToRight
        Me.ChartMonthlyamount.Legend.EquallySpacedItems = False
        Me.ChartMonthlyamount.Legend.Visible = False
        Me.ChartMonthlyamount.Location = New System.Drawing.Point(7, 472)
        Me.ChartMonthlyamount.Name = "ChartMonthlyamount"
        Me.ChartMonthlyamount.PaletteName = "Metro"
        Me.ChartMonthlyamount.PaletteRepository.Add("New Color", New DevExpress.XtraCharts.Palette("New Color", DevExpress.XtraCharts.PaletteScaleMode.Repeat, New DevExpress.XtraCharts.PaletteEntry() {New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.Silver, System.Drawing.Color.Silver)}))
        SideBySideBarSeriesLabel40.LineVisible = True
        PointOptions40.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions40.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel40.PointOptions = PointOptions40
        Series40.Label = SideBySideBarSeriesLabel40
        Series40.Name = "Jan"
        Series40.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint57})
        SideBySideBarSeriesLabel41.LineVisible = True
        PointOptions41.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions41.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel41.PointOptions = PointOptions41
        Series41.Label = SideBySideBarSeriesLabel41
        Series41.Name = "Fab"
        Series41.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint58})
        SideBySideBarSeriesLabel42.LineVisible = True
        PointOptions42.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions42.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel42.PointOptions = PointOptions42
        Series42.Label = SideBySideBarSeriesLabel42
        Series42.Name = "Mar"
        Series42.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint59})
        SideBySideBarSeriesLabel43.LineVisible = True
        PointOptions43.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions43.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel43.PointOptions = PointOptions43
        Series43.Label = SideBySideBarSeriesLabel43
        Series43.Name = "Apr"
        Series43.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint60})
        SideBySideBarSeriesLabel44.LineVisible = True
        PointOptions44.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions44.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel44.PointOptions = PointOptions44
        Series44.Label = SideBySideBarSeriesLabel44
        Series44.Name = "May"
        Series44.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint61})
        SideBySideBarSeriesLabel45.LineVisible = True
        PointOptions45.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions45.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel45.PointOptions = PointOptions45
        Series45.Label = SideBySideBarSeriesLabel45
        Series45.Name = "Jun"
        Series45.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint62})
        SideBySideBarSeriesLabel46.LineVisible = True
        PointOptions46.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions46.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel46.PointOptions = PointOptions46
        Series46.Label = SideBySideBarSeriesLabel46
        Series46.Name = "Jul"
        Series46.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint63})
        SideBySideBarSeriesLabel47.LineVisible = True
        PointOptions47.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions47.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel47.PointOptions = PointOptions47
        Series47.Label = SideBySideBarSeriesLabel47
        Series47.Name = "Aug"
        Series47.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint64})
        SideBySideBarSeriesLabel48.LineVisible = True
        PointOptions48.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions48.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel48.PointOptions = PointOptions48
        Series48.Label = SideBySideBarSeriesLabel48
        Series48.Name = "Sep"
        Series48.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint65})
        SideBySideBarSeriesLabel49.LineVisible = True
        PointOptions49.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions49.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel49.PointOptions = PointOptions49
        Series49.Label = SideBySideBarSeriesLabel49
        Series49.Name = "Oct"
        Series49.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint66})
        SideBySideBarSeriesLabel50.LineVisible = True
        PointOptions50.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions50.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel50.PointOptions = PointOptions50
        Series50.Label = SideBySideBarSeriesLabel50
        Series50.Name = "Nov"
        Series50.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint67})
        SideBySideBarSeriesLabel51.LineVisible = True
        PointOptions51.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions51.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel51.PointOptions = PointOptions51
        Series51.Label = SideBySideBarSeriesLabel51
        Series51.Name = "Dec"
        Series51.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint68})
        Me.ChartMonthlyamount.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series40, Series41, Series42, Series43, Series44, Series45, Series46, Series47, Series48, Series49, Series50, Series51}
        SideBySideBarSeriesLabel52.LineVisible = True
        PointOptions52.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions52.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel52.PointOptions = PointOptions52
        Me.ChartMonthlyamount.SeriesTemplate.Label = SideBySideBarSeriesLabel52
        Me.ChartMonthlyamount.Size = New System.Drawing.Size(715, 305)
        Me.ChartMonthlyamount.TabIndex = 127
        ChartTitle12.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartTitle12.Text = "สรุปยอดเงินใบแจ้งหนี้ประจำปี"
        Me.ChartMonthlyamount.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle12})
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Panel7.Controls.Add(Me.TxtTotalall)
        Me.Panel7.Controls.Add(Me.LbTotalall)
        Me.Panel7.Location = New System.Drawing.Point(368, 6)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(353, 100)
        Me.Panel7.TabIndex = 126
        '
        'TxtTotalall
        '
        Me.TxtTotalall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtTotalall.Location = New System.Drawing.Point(3, 49)
        Me.TxtTotalall.Name = "TxtTotalall"
        Me.TxtTotalall.Size = New System.Drawing.Size(347, 24)
        Me.TxtTotalall.TabIndex = 1
        Me.TxtTotalall.Text = "0"
        Me.TxtTotalall.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbTotalall
        '
        Me.LbTotalall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalall.Location = New System.Drawing.Point(3, 8)
        Me.LbTotalall.Name = "LbTotalall"
        Me.LbTotalall.Size = New System.Drawing.Size(347, 16)
        Me.LbTotalall.TabIndex = 0
        Me.LbTotalall.Text = "ยอดเงินใบแจ้งหนี้ประจำปี"
        Me.LbTotalall.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.Panel6.Controls.Add(Me.BtnPrint)
        Me.Panel6.Controls.Add(Me.BtnGen)
        Me.Panel6.Controls.Add(Me.TxtYear)
        Me.Panel6.Controls.Add(Me.LbYear)
        Me.Panel6.Location = New System.Drawing.Point(7, 111)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(714, 40)
        Me.Panel6.TabIndex = 4
        '
        'BtnPrint
        '
        Me.BtnPrint.Image = CType(resources.GetObject("BtnPrint.Image"), System.Drawing.Image)
        Me.BtnPrint.Location = New System.Drawing.Point(297, 6)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(38, 28)
        Me.BtnPrint.TabIndex = 296
        Me.BtnPrint.Tag = ""
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnGen
        '
        Me.BtnGen.Image = CType(resources.GetObject("BtnGen.Image"), System.Drawing.Image)
        Me.BtnGen.Location = New System.Drawing.Point(253, 6)
        Me.BtnGen.Name = "BtnGen"
        Me.BtnGen.Size = New System.Drawing.Size(38, 28)
        Me.BtnGen.TabIndex = 295
        Me.BtnGen.Tag = ""
        Me.BtnGen.UseVisualStyleBackColor = True
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(80, 10)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(167, 20)
        Me.TxtYear.TabIndex = 293
        '
        'LbYear
        '
        Me.LbYear.AutoSize = True
        Me.LbYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbYear.Location = New System.Drawing.Point(3, 11)
        Me.LbYear.Name = "LbYear"
        Me.LbYear.Size = New System.Drawing.Size(71, 16)
        Me.LbYear.TabIndex = 294
        Me.LbYear.Text = "ข้อมูลประจำปี"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.TxtCountdocno)
        Me.Panel1.Controls.Add(Me.LbCountdocno)
        Me.Panel1.Location = New System.Drawing.Point(7, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(355, 100)
        Me.Panel1.TabIndex = 1
        '
        'TxtCountdocno
        '
        Me.TxtCountdocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtCountdocno.Location = New System.Drawing.Point(7, 49)
        Me.TxtCountdocno.Name = "TxtCountdocno"
        Me.TxtCountdocno.Size = New System.Drawing.Size(345, 24)
        Me.TxtCountdocno.TabIndex = 1
        Me.TxtCountdocno.Text = "0"
        Me.TxtCountdocno.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbCountdocno
        '
        Me.LbCountdocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCountdocno.Location = New System.Drawing.Point(3, 8)
        Me.LbCountdocno.Name = "LbCountdocno"
        Me.LbCountdocno.Size = New System.Drawing.Size(349, 16)
        Me.LbCountdocno.TabIndex = 0
        Me.LbCountdocno.Text = "จำนวนใบแจ้งหนี้ประจำปี"
        Me.LbCountdocno.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frm_reparinvoice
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
        Me.Name = "Frm_reparinvoice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "รายงานข้อมูลใบแจ้งหนี้"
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
        CType(XyDiagram2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartMonthlycount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XyDiagram4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartMonthlyamount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
