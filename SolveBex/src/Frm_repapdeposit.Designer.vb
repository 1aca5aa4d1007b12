Partial Class Frm_repapdeposit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_repapdeposit))
        Dim XYDiagram2 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series12 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel12 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions24 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint48 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ม.ค", New Object() {CType(-5.0R, Object)})
        Dim Series14 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel14 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions30 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint49 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.พ", New Object() {CType(21.0R, Object)})
        Dim Series15 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel15 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions31 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint50 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("มี.ค", New Object() {CType(15.0R, Object)})
        Dim Series16 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel16 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions32 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint51 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("เม.ย", New Object() {CType(19.0R, Object)})
        Dim Series17 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel17 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions33 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint52 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("พ.ค", New Object() {CType(5.0R, Object)})
        Dim Series18 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel18 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions34 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint53 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("มิ.ย", New Object() {CType(27.0R, Object)})
        Dim Series19 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel19 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions35 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint54 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.ค", New Object() {CType(21.0R, Object)})
        Dim Series20 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel20 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions36 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint55 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ส.ค", New Object() {CType(8.0R, Object)})
        Dim Series21 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel21 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions37 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint56 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.ย", New Object() {CType(16.0R, Object)})
        Dim Series22 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel22 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions38 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint57 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ต.ค", New Object() {CType(29.0R, Object)})
        Dim Series23 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel23 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions39 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint58 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("พ.ย", New Object() {CType(31.0R, Object)})
        Dim Series24 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel24 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions40 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint59 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ธ.ค", New Object() {CType(17.0R, Object)})
        Dim SideBySideBarSeriesLabel13 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions25 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim ChartTitle2 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Dim XYDiagram4 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series31 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel30 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions46 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint60 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("A", New Object() {CType(10.0R, Object)})
        Dim Series32 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel31 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions47 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint61 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("B", New Object() {CType(21.0R, Object)})
        Dim Series33 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel32 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions48 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint62 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("C", New Object() {CType(15.0R, Object)})
        Dim Series34 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel33 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions49 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint63 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("D", New Object() {CType(19.0R, Object)})
        Dim Series35 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel34 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions50 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SeriesPoint64 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("E", New Object() {CType(5.0R, Object)})
        Dim SideBySideBarSeriesLabel35 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions51 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim ChartTitle1 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Apphoneext = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.LbEndday = New System.Windows.Forms.Label()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit()
        Me.BtnSeekEnd = New System.Windows.Forms.Button()
        Me.BtnSeekBegin = New System.Windows.Forms.Button()
        Me.TxtMultiend = New System.Windows.Forms.TextBox()
        Me.LbMultiend = New System.Windows.Forms.Label()
        Me.TxtMultibegin = New System.Windows.Forms.TextBox()
        Me.LbMultibegin = New System.Windows.Forms.Label()
        Me.GroupBoxConditionhead = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.LbUserend = New System.Windows.Forms.Label()
        Me.LbUserbegin = New System.Windows.Forms.Label()
        Me.LbBeginday = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ChartProfit = New DevExpress.XtraCharts.ChartControl()
        Me.ChartTopSuppliers = New DevExpress.XtraCharts.ChartControl()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnGen = New System.Windows.Forms.Button()
        Me.TxtYearchart = New System.Windows.Forms.TextBox()
        Me.LbYearchart = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxtGrandtotal = New System.Windows.Forms.Label()
        Me.LbGrandtotal = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TxtTotaldoc = New System.Windows.Forms.Label()
        Me.LbTotaldoc = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxConditionhead.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.ChartProfit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XYDiagram2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartTopSuppliers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XYDiagram4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel35, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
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
        'ToolStripClear
        '
        Me.ToolStripClear.Image = CType(resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(74, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)"
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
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
        'Apphoneext
        '
        Me.Apphoneext.Caption = "เบอร์ต่อ"
        Me.Apphoneext.FieldName = "Apphoneext"
        Me.Apphoneext.Name = "Apphoneext"
        Me.Apphoneext.Visible = True
        Me.Apphoneext.VisibleIndex = 2
        Me.Apphoneext.Width = 200
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'RepositoryItemCalcEdit1
        '
        Me.RepositoryItemCalcEdit1.AutoHeight = False
        Me.RepositoryItemCalcEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit1.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
        '
        'RepositoryItemCalcEdit2
        '
        Me.RepositoryItemCalcEdit2.AutoHeight = False
        Me.RepositoryItemCalcEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit2.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        '
        'RepositoryItemCalcEdit3
        '
        Me.RepositoryItemCalcEdit3.AutoHeight = False
        Me.RepositoryItemCalcEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit3.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit3.Name = "RepositoryItemCalcEdit3"
        '
        'LbEndday
        '
        Me.LbEndday.AutoSize = True
        Me.LbEndday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndday.Location = New System.Drawing.Point(590, 53)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(40, 13)
        Me.LbEndday.TabIndex = 172
        Me.LbEndday.Text = "ถึงวันที่"
        Me.LbEndday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = New Date(2007, 3, 26, 0, 0, 0, 0)
        Me.TxtEndday.Location = New System.Drawing.Point(697, 50)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtEndday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtEndday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtEndday.Size = New System.Drawing.Size(154, 20)
        Me.TxtEndday.TabIndex = 1
        '
        'TxtBeginday
        '
        Me.TxtBeginday.EditValue = New Date(2007, 3, 26, 0, 0, 0, 0)
        Me.TxtBeginday.Location = New System.Drawing.Point(697, 24)
        Me.TxtBeginday.Name = "TxtBeginday"
        Me.TxtBeginday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtBeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBeginday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtBeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtBeginday.Size = New System.Drawing.Size(154, 20)
        Me.TxtBeginday.TabIndex = 0
        '
        'BtnSeekEnd
        '
        Me.BtnSeekEnd.Image = CType(resources.GetObject("BtnSeekEnd.Image"), System.Drawing.Image)
        Me.BtnSeekEnd.Location = New System.Drawing.Point(857, 101)
        Me.BtnSeekEnd.Name = "BtnSeekEnd"
        Me.BtnSeekEnd.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekEnd.TabIndex = 184
        Me.BtnSeekEnd.TabStop = False
        Me.BtnSeekEnd.UseVisualStyleBackColor = True
        '
        'BtnSeekBegin
        '
        Me.BtnSeekBegin.Image = CType(resources.GetObject("BtnSeekBegin.Image"), System.Drawing.Image)
        Me.BtnSeekBegin.Location = New System.Drawing.Point(857, 74)
        Me.BtnSeekBegin.Name = "BtnSeekBegin"
        Me.BtnSeekBegin.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekBegin.TabIndex = 183
        Me.BtnSeekBegin.TabStop = False
        Me.BtnSeekBegin.UseVisualStyleBackColor = True
        '
        'TxtMultiend
        '
        Me.TxtMultiend.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMultiend.Location = New System.Drawing.Point(697, 102)
        Me.TxtMultiend.Name = "TxtMultiend"
        Me.TxtMultiend.Size = New System.Drawing.Size(154, 20)
        Me.TxtMultiend.TabIndex = 3
        '
        'LbMultiend
        '
        Me.LbMultiend.AutoSize = True
        Me.LbMultiend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMultiend.Location = New System.Drawing.Point(590, 106)
        Me.LbMultiend.Name = "LbMultiend"
        Me.LbMultiend.Size = New System.Drawing.Size(38, 13)
        Me.LbMultiend.TabIndex = 181
        Me.LbMultiend.Text = "ถึงรหัส"
        Me.LbMultiend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtMultibegin
        '
        Me.TxtMultibegin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMultibegin.Location = New System.Drawing.Point(697, 76)
        Me.TxtMultibegin.Name = "TxtMultibegin"
        Me.TxtMultibegin.Size = New System.Drawing.Size(154, 20)
        Me.TxtMultibegin.TabIndex = 2
        '
        'LbMultibegin
        '
        Me.LbMultibegin.AutoSize = True
        Me.LbMultibegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMultibegin.Location = New System.Drawing.Point(590, 79)
        Me.LbMultibegin.Name = "LbMultibegin"
        Me.LbMultibegin.Size = New System.Drawing.Size(71, 13)
        Me.LbMultibegin.TabIndex = 179
        Me.LbMultibegin.Text = "รหัสผู้จำหน่าย"
        Me.LbMultibegin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxConditionhead
        '
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton6)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton5)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton4)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton3)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton2)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton1)
        Me.GroupBoxConditionhead.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxConditionhead.Name = "GroupBoxConditionhead"
        Me.GroupBoxConditionhead.Size = New System.Drawing.Size(510, 756)
        Me.GroupBoxConditionhead.TabIndex = 176
        Me.GroupBoxConditionhead.TabStop = False
        Me.GroupBoxConditionhead.Text = "เลือกชนิดรายงาน"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(11, 142)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(268, 17)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.Text = "รายงานรายละเอียดการจ่ายเงินมัดจำตามรหัสผู้บันทึก"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(11, 119)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(277, 17)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.Text = "รายงานรายละเอียดการจ่ายเงินมัดจำตามรหัสผู้จำหน่าย"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(11, 96)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(237, 17)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "รายงานรายละเอียดการจ่ายเงินมัดจำประจำวัน"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(11, 73)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(233, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "รายงานสรุปการจ่ายเงินมัดจำตามรหัสผู้บันทึก"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(11, 50)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(242, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "รายงานสรุปการจ่ายเงินมัดจำตามรหัสผู้จำหน่าย"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 27)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(202, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "รายงานสรุปการจ่ายเงินมัดจำประจำวัน"
        Me.RadioButton1.UseVisualStyleBackColor = True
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
        Me.TabControl.TabIndex = 179
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.ProgressBar)
        Me.TabPage1.Controls.Add(Me.LbUserend)
        Me.TabPage1.Controls.Add(Me.LbUserbegin)
        Me.TabPage1.Controls.Add(Me.LbBeginday)
        Me.TabPage1.Controls.Add(Me.GroupBoxConditionhead)
        Me.TabPage1.Controls.Add(Me.BtnSeekEnd)
        Me.TabPage1.Controls.Add(Me.TxtBeginday)
        Me.TabPage1.Controls.Add(Me.BtnSeekBegin)
        Me.TabPage1.Controls.Add(Me.LbEndday)
        Me.TabPage1.Controls.Add(Me.TxtMultiend)
        Me.TabPage1.Controls.Add(Me.LbMultiend)
        Me.TabPage1.Controls.Add(Me.TxtEndday)
        Me.TabPage1.Controls.Add(Me.TxtMultibegin)
        Me.TabPage1.Controls.Add(Me.LbMultibegin)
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
        Me.ProgressBar.Location = New System.Drawing.Point(6, 768)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(982, 12)
        Me.ProgressBar.TabIndex = 220
        '
        'LbUserend
        '
        Me.LbUserend.AutoSize = True
        Me.LbUserend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUserend.Location = New System.Drawing.Point(590, 155)
        Me.LbUserend.Name = "LbUserend"
        Me.LbUserend.Size = New System.Drawing.Size(38, 13)
        Me.LbUserend.TabIndex = 219
        Me.LbUserend.Text = "ถึงรหัส"
        Me.LbUserend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbUserbegin
        '
        Me.LbUserbegin.AutoSize = True
        Me.LbUserbegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUserbegin.Location = New System.Drawing.Point(590, 132)
        Me.LbUserbegin.Name = "LbUserbegin"
        Me.LbUserbegin.Size = New System.Drawing.Size(62, 13)
        Me.LbUserbegin.TabIndex = 211
        Me.LbUserbegin.Text = "รหัสผู้บันทึก"
        Me.LbUserbegin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbBeginday
        '
        Me.LbBeginday.AutoSize = True
        Me.LbBeginday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginday.Location = New System.Drawing.Point(590, 27)
        Me.LbBeginday.Name = "LbBeginday"
        Me.LbBeginday.Size = New System.Drawing.Size(55, 13)
        Me.LbBeginday.TabIndex = 198
        Me.LbBeginday.Text = "ตั้งแต่วันที่"
        Me.LbBeginday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'TabControlFHD
        '
        Me.TabControlFHD.Controls.Add(Me.TabPage4)
        Me.TabControlFHD.Dock = System.Windows.Forms.DockStyle.Fill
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
        Me.TabPage4.Controls.Add(Me.ChartProfit)
        Me.TabPage4.Controls.Add(Me.ChartTopSuppliers)
        Me.TabPage4.Controls.Add(Me.Panel6)
        Me.TabPage4.Controls.Add(Me.Panel1)
        Me.TabPage4.Controls.Add(Me.Panel2)
        Me.TabPage4.ImageIndex = 1
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(727, 784)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "ข้อมูลเชิงสถิติ"
        '
        'ChartProfit
        '
        Me.ChartProfit.CrosshairOptions.ArgumentLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ChartProfit.CrosshairOptions.ValueLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        XYDiagram2.AxisX.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XYDiagram2.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        XYDiagram2.AxisX.Range.SideMarginsEnabled = True
        XYDiagram2.AxisX.VisibleInPanesSerializable = "-1"
        XYDiagram2.AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XYDiagram2.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        XYDiagram2.AxisY.Range.SideMarginsEnabled = True
        XYDiagram2.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartProfit.Diagram = XYDiagram2
        Me.ChartProfit.EmptyChartText.Antialiasing = False
        Me.ChartProfit.Legend.AlignmentHorizontal = DevExpress.XtraCharts.LegendAlignmentHorizontal.Center
        Me.ChartProfit.Legend.AlignmentVertical = DevExpress.XtraCharts.LegendAlignmentVertical.BottomOutside
        Me.ChartProfit.Legend.Direction = DevExpress.XtraCharts.LegendDirection.LeftToRight
        Me.ChartProfit.Legend.EquallySpacedItems = False
        Me.ChartProfit.Legend.Visible = False
        Me.ChartProfit.Location = New System.Drawing.Point(8, 155)
        Me.ChartProfit.Name = "ChartProfit"
        Me.ChartProfit.PaletteName = "Metro"
        Me.ChartProfit.PaletteRepository.Add("New Color", New DevExpress.XtraCharts.Palette("New Color", DevExpress.XtraCharts.PaletteScaleMode.Repeat, New DevExpress.XtraCharts.PaletteEntry() {New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.Silver, System.Drawing.Color.Silver)}))
        SideBySideBarSeriesLabel12.LineVisible = True
        PointOptions24.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions24.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel12.PointOptions = PointOptions24
        Series12.Label = SideBySideBarSeriesLabel12
        Series12.Name = "Jan"
        Series12.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint48})
        SideBySideBarSeriesLabel14.LineVisible = True
        PointOptions30.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions30.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel14.PointOptions = PointOptions30
        Series14.Label = SideBySideBarSeriesLabel14
        Series14.Name = "Fab"
        Series14.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint49})
        SideBySideBarSeriesLabel15.LineVisible = True
        PointOptions31.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions31.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel15.PointOptions = PointOptions31
        Series15.Label = SideBySideBarSeriesLabel15
        Series15.Name = "Mar"
        Series15.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint50})
        SideBySideBarSeriesLabel16.LineVisible = True
        PointOptions32.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions32.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel16.PointOptions = PointOptions32
        Series16.Label = SideBySideBarSeriesLabel16
        Series16.Name = "Apr"
        Series16.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint51})
        SideBySideBarSeriesLabel17.LineVisible = True
        PointOptions33.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions33.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel17.PointOptions = PointOptions33
        Series17.Label = SideBySideBarSeriesLabel17
        Series17.Name = "May"
        Series17.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint52})
        SideBySideBarSeriesLabel18.LineVisible = True
        PointOptions34.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions34.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel18.PointOptions = PointOptions34
        Series18.Label = SideBySideBarSeriesLabel18
        Series18.Name = "Jun"
        Series18.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint53})
        SideBySideBarSeriesLabel19.LineVisible = True
        PointOptions35.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions35.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel19.PointOptions = PointOptions35
        Series19.Label = SideBySideBarSeriesLabel19
        Series19.Name = "Jul"
        Series19.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint54})
        SideBySideBarSeriesLabel20.LineVisible = True
        PointOptions36.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions36.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel20.PointOptions = PointOptions36
        Series20.Label = SideBySideBarSeriesLabel20
        Series20.Name = "Aug"
        Series20.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint55})
        SideBySideBarSeriesLabel21.LineVisible = True
        PointOptions37.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions37.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel21.PointOptions = PointOptions37
        Series21.Label = SideBySideBarSeriesLabel21
        Series21.Name = "Sep"
        Series21.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint56})
        SideBySideBarSeriesLabel22.LineVisible = True
        PointOptions38.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions38.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel22.PointOptions = PointOptions38
        Series22.Label = SideBySideBarSeriesLabel22
        Series22.Name = "Oct"
        Series22.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint57})
        SideBySideBarSeriesLabel23.LineVisible = True
        PointOptions39.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions39.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel23.PointOptions = PointOptions39
        Series23.Label = SideBySideBarSeriesLabel23
        Series23.Name = "Nov"
        Series23.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint58})
        SideBySideBarSeriesLabel24.LineVisible = True
        PointOptions40.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions40.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel24.PointOptions = PointOptions40
        Series24.Label = SideBySideBarSeriesLabel24
        Series24.Name = "Dec"
        Series24.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint59})
        Me.ChartProfit.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series12, Series14, Series15, Series16, Series17, Series18, Series19, Series20, Series21, Series22, Series23, Series24}
        SideBySideBarSeriesLabel13.LineVisible = True
        PointOptions25.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions25.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel13.PointOptions = PointOptions25
        Me.ChartProfit.SeriesTemplate.Label = SideBySideBarSeriesLabel13
        Me.ChartProfit.Size = New System.Drawing.Size(715, 308)
        Me.ChartProfit.TabIndex = 129
        ChartTitle2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartTitle2.Text = "สรุปยอดจ่ายเงินมัดจำประจำปี"
        Me.ChartProfit.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle2})
        '
        'ChartTopSuppliers
        '
        Me.ChartTopSuppliers.CrosshairOptions.ArgumentLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ChartTopSuppliers.CrosshairOptions.ValueLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        XYDiagram4.AxisX.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XYDiagram4.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        XYDiagram4.AxisX.Range.SideMarginsEnabled = True
        XYDiagram4.AxisX.VisibleInPanesSerializable = "-1"
        XYDiagram4.AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XYDiagram4.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        XYDiagram4.AxisY.Range.SideMarginsEnabled = True
        XYDiagram4.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartTopSuppliers.Diagram = XYDiagram4
        Me.ChartTopSuppliers.EmptyChartText.Antialiasing = False
        Me.ChartTopSuppliers.Legend.AlignmentHorizontal = DevExpress.XtraCharts.LegendAlignmentHorizontal.Center
        Me.ChartTopSuppliers.Legend.AlignmentVertical = DevExpress.XtraCharts.LegendAlignmentVertical.BottomOutside
        Me.ChartTopSuppliers.Legend.Direction = DevExpress.XtraCharts.LegendDirection.LeftToRight
        Me.ChartTopSuppliers.Legend.EquallySpacedItems = False
        Me.ChartTopSuppliers.Legend.Visible = False
        Me.ChartTopSuppliers.Location = New System.Drawing.Point(7, 469)
        Me.ChartTopSuppliers.Name = "ChartTopSuppliers"
        Me.ChartTopSuppliers.PaletteRepository.Add("New Color", New DevExpress.XtraCharts.Palette("New Color", DevExpress.XtraCharts.PaletteScaleMode.Repeat, New DevExpress.XtraCharts.PaletteEntry() {New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.Silver, System.Drawing.Color.Silver)}))
        SideBySideBarSeriesLabel30.LineVisible = True
        PointOptions46.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions46.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel30.PointOptions = PointOptions46
        Series31.Label = SideBySideBarSeriesLabel30
        Series31.Name = "C01"
        Series31.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint60})
        SideBySideBarSeriesLabel31.LineVisible = True
        PointOptions47.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions47.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel31.PointOptions = PointOptions47
        Series32.Label = SideBySideBarSeriesLabel31
        Series32.Name = "C02"
        Series32.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint61})
        SideBySideBarSeriesLabel32.LineVisible = True
        PointOptions48.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions48.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel32.PointOptions = PointOptions48
        Series33.Label = SideBySideBarSeriesLabel32
        Series33.Name = "C03"
        Series33.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint62})
        SideBySideBarSeriesLabel33.LineVisible = True
        PointOptions49.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions49.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel33.PointOptions = PointOptions49
        Series34.Label = SideBySideBarSeriesLabel33
        Series34.Name = "C04"
        Series34.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint63})
        SideBySideBarSeriesLabel34.LineVisible = True
        PointOptions50.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions50.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel34.PointOptions = PointOptions50
        Series35.Label = SideBySideBarSeriesLabel34
        Series35.Name = "C05"
        Series35.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint64})
        Me.ChartTopSuppliers.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series31, Series32, Series33, Series34, Series35}
        SideBySideBarSeriesLabel35.LineVisible = True
        PointOptions51.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions51.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel35.PointOptions = PointOptions51
        Me.ChartTopSuppliers.SeriesTemplate.Label = SideBySideBarSeriesLabel35
        Me.ChartTopSuppliers.Size = New System.Drawing.Size(715, 309)
        Me.ChartTopSuppliers.TabIndex = 127
        ChartTitle1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartTitle1.Text = "สรุป 5 อันดับผู้จำหน่ายที่มียอดจ่ายเงินมัดจำสูงสุด"
        Me.ChartTopSuppliers.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle1})
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.Panel6.Controls.Add(Me.BtnPrint)
        Me.Panel6.Controls.Add(Me.BtnGen)
        Me.Panel6.Controls.Add(Me.TxtYearchart)
        Me.Panel6.Controls.Add(Me.LbYearchart)
        Me.Panel6.Location = New System.Drawing.Point(8, 111)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(713, 40)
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
        'TxtYearchart
        '
        Me.TxtYearchart.Location = New System.Drawing.Point(80, 10)
        Me.TxtYearchart.Name = "TxtYearchart"
        Me.TxtYearchart.Size = New System.Drawing.Size(167, 20)
        Me.TxtYearchart.TabIndex = 293
        '
        'LbYearchart
        '
        Me.LbYearchart.AutoSize = True
        Me.LbYearchart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbYearchart.Location = New System.Drawing.Point(3, 11)
        Me.LbYearchart.Name = "LbYearchart"
        Me.LbYearchart.Size = New System.Drawing.Size(71, 16)
        Me.LbYearchart.TabIndex = 294
        Me.LbYearchart.Text = "ข้อมูลประจำปี"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.TxtGrandtotal)
        Me.Panel1.Controls.Add(Me.LbGrandtotal)
        Me.Panel1.Location = New System.Drawing.Point(7, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(354, 100)
        Me.Panel1.TabIndex = 1
        '
        'TxtGrandtotal
        '
        Me.TxtGrandtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtGrandtotal.Location = New System.Drawing.Point(7, 49)
        Me.TxtGrandtotal.Name = "TxtGrandtotal"
        Me.TxtGrandtotal.Size = New System.Drawing.Size(344, 24)
        Me.TxtGrandtotal.TabIndex = 1
        Me.TxtGrandtotal.Text = "0"
        Me.TxtGrandtotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbGrandtotal
        '
        Me.LbGrandtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbGrandtotal.Location = New System.Drawing.Point(3, 8)
        Me.LbGrandtotal.Name = "LbGrandtotal"
        Me.LbGrandtotal.Size = New System.Drawing.Size(348, 16)
        Me.LbGrandtotal.TabIndex = 0
        Me.LbGrandtotal.Text = "ยอดจ่ายเงินมัดจำประจำปี"
        Me.LbGrandtotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Panel2.Controls.Add(Me.TxtTotaldoc)
        Me.Panel2.Controls.Add(Me.LbTotaldoc)
        Me.Panel2.Location = New System.Drawing.Point(367, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(352, 100)
        Me.Panel2.TabIndex = 5
        '
        'TxtTotaldoc
        '
        Me.TxtTotaldoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtTotaldoc.Location = New System.Drawing.Point(9, 49)
        Me.TxtTotaldoc.Name = "TxtTotaldoc"
        Me.TxtTotaldoc.Size = New System.Drawing.Size(340, 24)
        Me.TxtTotaldoc.TabIndex = 2
        Me.TxtTotaldoc.Text = "0"
        Me.TxtTotaldoc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbTotaldoc
        '
        Me.LbTotaldoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaldoc.Location = New System.Drawing.Point(6, 8)
        Me.LbTotaldoc.Name = "LbTotaldoc"
        Me.LbTotaldoc.Size = New System.Drawing.Size(343, 16)
        Me.LbTotaldoc.TabIndex = 0
        Me.LbTotaldoc.Text = "จำนวนเอกสาร"
        Me.LbTotaldoc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frm_repapdeposit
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
        Me.Name = "Frm_repapdeposit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "รายงานการจ่ายเงินมัดจำ"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxConditionhead.ResumeLayout(False)
        Me.GroupBoxConditionhead.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(XYDiagram2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartProfit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XYDiagram4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartTopSuppliers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
