Partial Class Frm_repbasiccode
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel1 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions1 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint1 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("A", New Object() {CType(30, Double)})
        Dim Series2 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel2 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions2 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint2 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("B", New Object() {CType(10, Double)})
        Dim Series3 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel3 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions3 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint3 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("C", New Object() {CType(12, Double)})
        Dim Series4 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel4 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions4 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint4 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("D", New Object() {CType(9, Double)})
        Dim Series5 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel5 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions5 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint5 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("E", New Object() {CType(2, Double)})
        Dim Series6 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel6 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions6 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint6 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("F", New Object() {CType(1, Double)})
        Dim SideBySideBarSeriesLabel7 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim PointOptions7 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim ChartTitle2 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle
        Dim XyDiagram2 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram
        Dim Series7 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim PointSeriesLabel1 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel
        Dim PointOptions8 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim SeriesPoint7 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ม.ค", New Object() {CType(30, Double)})
        Dim SeriesPoint8 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.พ", New Object() {CType(15, Double)})
        Dim SeriesPoint9 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("มี.ค", New Object() {CType(26, Double)})
        Dim SeriesPoint10 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("เม.ย", New Object() {CType(14, Double)})
        Dim SeriesPoint11 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("พ.ค", New Object() {CType(2, Double)})
        Dim SeriesPoint12 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("มิ.ย", New Object() {CType(41, Double)})
        Dim SeriesPoint13 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.ค", New Object() {CType(32, Double)})
        Dim SeriesPoint14 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ส.ค", New Object() {CType(22, Double)})
        Dim SeriesPoint15 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ก.ย", New Object() {CType(11, Double)})
        Dim SeriesPoint16 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ต.ค", New Object() {CType(10, Double)})
        Dim SeriesPoint17 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("พ.ย", New Object() {CType(25, Double)})
        Dim SeriesPoint18 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("ธ.ค", New Object() {CType(24, Double)})
        Dim LineSeriesView1 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView
        Dim PointSeriesLabel2 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel
        Dim PointOptions9 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions
        Dim LineSeriesView2 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView
        Dim ChartTitle1 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_repbasiccode))
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Apphoneext = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.RepositoryItemCalcEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.BtnSeekEnd = New System.Windows.Forms.Button
        Me.BtnSeekBegin = New System.Windows.Forms.Button
        Me.TxtMultiend = New System.Windows.Forms.TextBox
        Me.LbMultiend = New System.Windows.Forms.Label
        Me.TxtMultibegin = New System.Windows.Forms.TextBox
        Me.LbMultibegin = New System.Windows.Forms.Label
        Me.GroupBoxConditionhead = New System.Windows.Forms.GroupBox
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LbMonthexp = New System.Windows.Forms.Label
        Me.LbStcode = New System.Windows.Forms.Label
        Me.BtnRefreshstitem = New System.Windows.Forms.Button
        Me.BtnRefresh = New System.Windows.Forms.Button
        Me.LbStcount = New System.Windows.Forms.Label
        Me.ComboStcount = New System.Windows.Forms.ComboBox
        Me.LbStgroupcode = New System.Windows.Forms.Label
        Me.ComboStgroupcode = New System.Windows.Forms.ComboBox
        Me.ComboMonthend = New System.Windows.Forms.ComboBox
        Me.TxtYearend = New System.Windows.Forms.MaskedTextBox
        Me.LbMonthend = New System.Windows.Forms.Label
        Me.TxtYear = New System.Windows.Forms.MaskedTextBox
        Me.LbMonthbegin = New System.Windows.Forms.Label
        Me.ComboPapersize = New System.Windows.Forms.ComboBox
        Me.LbPapersize = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.LbMonth = New System.Windows.Forms.Label
        Me.ComboMonth = New System.Windows.Forms.ComboBox
        Me.BtnRefreshAr = New System.Windows.Forms.Button
        Me.BtnRefreshAp = New System.Windows.Forms.Button
        Me.ComboApgroupcode = New System.Windows.Forms.ComboBox
        Me.LbApgroupcode = New System.Windows.Forms.Label
        Me.ComboArgroupcode = New System.Windows.Forms.ComboBox
        Me.LbArgroupcode = New System.Windows.Forms.Label
        Me.ComboArlevel = New System.Windows.Forms.ComboBox
        Me.LbArlevel = New System.Windows.Forms.Label
        Me.ComboAplevel = New System.Windows.Forms.ComboBox
        Me.LbAplevel = New System.Windows.Forms.Label
        Me.LbApcodeend = New System.Windows.Forms.Label
        Me.LbApcodebegin = New System.Windows.Forms.Label
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.BtnPrintSaleyear = New System.Windows.Forms.Button
        Me.BtnGenSaleyear = New System.Windows.Forms.Button
        Me.TxtSaleyear = New System.Windows.Forms.TextBox
        Me.LbSaleyear = New System.Windows.Forms.Label
        Me.ChartArlevel = New DevExpress.XtraCharts.ChartControl
        Me.ChartSalearcode = New DevExpress.XtraCharts.ChartControl
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.LbStcodetotal = New System.Windows.Forms.Label
        Me.TxtStcodetotal = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LbApcodetotal = New System.Windows.Forms.Label
        Me.TxtApcodetotal = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TxtArcodetotal = New System.Windows.Forms.Label
        Me.LbArcodetotal = New System.Windows.Forms.Label
        Me.PrintForm = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.ToolStrip.SuspendLayout()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxConditionhead.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.ChartArlevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartSalearcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        'BtnSeekEnd
        '
        Me.BtnSeekEnd.Image = CType(resources.GetObject("BtnSeekEnd.Image"), System.Drawing.Image)
        Me.BtnSeekEnd.Location = New System.Drawing.Point(829, 50)
        Me.BtnSeekEnd.Name = "BtnSeekEnd"
        Me.BtnSeekEnd.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekEnd.TabIndex = 184
        Me.BtnSeekEnd.TabStop = False
        Me.BtnSeekEnd.UseVisualStyleBackColor = True
        '
        'BtnSeekBegin
        '
        Me.BtnSeekBegin.Image = CType(resources.GetObject("BtnSeekBegin.Image"), System.Drawing.Image)
        Me.BtnSeekBegin.Location = New System.Drawing.Point(829, 25)
        Me.BtnSeekBegin.Name = "BtnSeekBegin"
        Me.BtnSeekBegin.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekBegin.TabIndex = 183
        Me.BtnSeekBegin.TabStop = False
        Me.BtnSeekBegin.UseVisualStyleBackColor = True
        '
        'TxtMultiend
        '
        Me.TxtMultiend.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMultiend.Location = New System.Drawing.Point(669, 53)
        Me.TxtMultiend.Name = "TxtMultiend"
        Me.TxtMultiend.Size = New System.Drawing.Size(154, 20)
        Me.TxtMultiend.TabIndex = 3
        '
        'LbMultiend
        '
        Me.LbMultiend.AutoSize = True
        Me.LbMultiend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMultiend.Location = New System.Drawing.Point(572, 56)
        Me.LbMultiend.Name = "LbMultiend"
        Me.LbMultiend.Size = New System.Drawing.Size(38, 13)
        Me.LbMultiend.TabIndex = 181
        Me.LbMultiend.Text = "ถึงรหัส"
        Me.LbMultiend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtMultibegin
        '
        Me.TxtMultibegin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMultibegin.Location = New System.Drawing.Point(669, 27)
        Me.TxtMultibegin.Name = "TxtMultibegin"
        Me.TxtMultibegin.Size = New System.Drawing.Size(154, 20)
        Me.TxtMultibegin.TabIndex = 2
        '
        'LbMultibegin
        '
        Me.LbMultibegin.AutoSize = True
        Me.LbMultibegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMultibegin.Location = New System.Drawing.Point(572, 30)
        Me.LbMultibegin.Name = "LbMultibegin"
        Me.LbMultibegin.Size = New System.Drawing.Size(51, 13)
        Me.LbMultibegin.TabIndex = 179
        Me.LbMultibegin.Text = "รหัสลูกค้า"
        Me.LbMultibegin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxConditionhead
        '
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton12)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton11)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton10)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton9)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton8)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton7)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton6)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton5)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton4)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton3)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton2)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton1)
        Me.GroupBoxConditionhead.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxConditionhead.Name = "GroupBoxConditionhead"
        Me.GroupBoxConditionhead.Size = New System.Drawing.Size(480, 756)
        Me.GroupBoxConditionhead.TabIndex = 176
        Me.GroupBoxConditionhead.TabStop = False
        Me.GroupBoxConditionhead.Text = "เลือกชนิดรายงาน"
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(11, 280)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(170, 17)
        Me.RadioButton12.TabIndex = 12
        Me.RadioButton12.Text = "รายงานสรุปสินค้าตามรหัสสินค้า"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(11, 257)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(187, 17)
        Me.RadioButton11.TabIndex = 11
        Me.RadioButton11.Text = "รายงานหมดอายุสมาชิกประจำเดือน"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(11, 234)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(210, 17)
        Me.RadioButton10.TabIndex = 10
        Me.RadioButton10.Text = "รายงานสรุปข้อมูลลูกค้าที่ยังคงอยู่ประจำปี"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(11, 142)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(97, 17)
        Me.RadioButton9.TabIndex = 9
        Me.RadioButton9.Text = "พิมพ์จ่าหน้าซอง"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(11, 211)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(239, 17)
        Me.RadioButton8.TabIndex = 8
        Me.RadioButton8.Text = "รายงานสรุปข้อมูลผู้จำหน่ายตามระดับผู้จำหน่าย"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(11, 188)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(202, 17)
        Me.RadioButton7.TabIndex = 7
        Me.RadioButton7.Text = "รายงานสรุปข้อมูลผู้จำหน่ายตามวันเกิด"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(11, 165)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(233, 17)
        Me.RadioButton6.TabIndex = 6
        Me.RadioButton6.Text = "รายงานสรุปข้อมูลผู้จำหน่ายตามรหัสผู้จำหน่าย"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(11, 119)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(100, 17)
        Me.RadioButton5.TabIndex = 5
        Me.RadioButton5.Text = "พิมพ์บัตรสมาชิก"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(11, 96)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(202, 17)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "รายงานสรุปข้อมูลลูกค้าตามระดับลูกค้า "
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(11, 73)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(195, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "รายงานข้อมูลคะแนนสะสมของสมาชิก"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(11, 50)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(207, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "รายงานสรุปข้อมูลลูกค้าตามวันเกิดลูกค้า"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 27)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(193, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "รายงานสรุปข้อมูลลูกค้าตามรหัสลูกค้า"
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
        Me.TabPage1.Controls.Add(Me.LbMonthexp)
        Me.TabPage1.Controls.Add(Me.LbStcode)
        Me.TabPage1.Controls.Add(Me.BtnRefreshstitem)
        Me.TabPage1.Controls.Add(Me.BtnRefresh)
        Me.TabPage1.Controls.Add(Me.LbStcount)
        Me.TabPage1.Controls.Add(Me.ComboStcount)
        Me.TabPage1.Controls.Add(Me.LbStgroupcode)
        Me.TabPage1.Controls.Add(Me.ComboStgroupcode)
        Me.TabPage1.Controls.Add(Me.ComboMonthend)
        Me.TabPage1.Controls.Add(Me.TxtYearend)
        Me.TabPage1.Controls.Add(Me.LbMonthend)
        Me.TabPage1.Controls.Add(Me.TxtYear)
        Me.TabPage1.Controls.Add(Me.LbMonthbegin)
        Me.TabPage1.Controls.Add(Me.ComboPapersize)
        Me.TabPage1.Controls.Add(Me.LbPapersize)
        Me.TabPage1.Controls.Add(Me.ProgressBar)
        Me.TabPage1.Controls.Add(Me.LbMonth)
        Me.TabPage1.Controls.Add(Me.ComboMonth)
        Me.TabPage1.Controls.Add(Me.BtnRefreshAr)
        Me.TabPage1.Controls.Add(Me.BtnRefreshAp)
        Me.TabPage1.Controls.Add(Me.ComboApgroupcode)
        Me.TabPage1.Controls.Add(Me.LbApgroupcode)
        Me.TabPage1.Controls.Add(Me.ComboArgroupcode)
        Me.TabPage1.Controls.Add(Me.LbArgroupcode)
        Me.TabPage1.Controls.Add(Me.ComboArlevel)
        Me.TabPage1.Controls.Add(Me.LbArlevel)
        Me.TabPage1.Controls.Add(Me.ComboAplevel)
        Me.TabPage1.Controls.Add(Me.LbAplevel)
        Me.TabPage1.Controls.Add(Me.LbApcodeend)
        Me.TabPage1.Controls.Add(Me.LbApcodebegin)
        Me.TabPage1.Controls.Add(Me.GroupBoxConditionhead)
        Me.TabPage1.Controls.Add(Me.BtnSeekEnd)
        Me.TabPage1.Controls.Add(Me.BtnSeekBegin)
        Me.TabPage1.Controls.Add(Me.TxtMultiend)
        Me.TabPage1.Controls.Add(Me.LbMultiend)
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
        'LbMonthexp
        '
        Me.LbMonthexp.AutoSize = True
        Me.LbMonthexp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMonthexp.Location = New System.Drawing.Point(572, 263)
        Me.LbMonthexp.Name = "LbMonthexp"
        Me.LbMonthexp.Size = New System.Drawing.Size(57, 13)
        Me.LbMonthexp.TabIndex = 524
        Me.LbMonthexp.Text = "ประจำดือน"
        Me.LbMonthexp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LbMonthexp.Visible = False
        '
        'LbStcode
        '
        Me.LbStcode.AutoSize = True
        Me.LbStcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcode.Location = New System.Drawing.Point(572, 30)
        Me.LbStcode.Name = "LbStcode"
        Me.LbStcode.Size = New System.Drawing.Size(52, 13)
        Me.LbStcode.TabIndex = 523
        Me.LbStcode.Text = "รหัสสินค้า"
        Me.LbStcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnRefreshstitem
        '
        Me.BtnRefreshstitem.Image = CType(resources.GetObject("BtnRefreshstitem.Image"), System.Drawing.Image)
        Me.BtnRefreshstitem.Location = New System.Drawing.Point(829, 104)
        Me.BtnRefreshstitem.Name = "BtnRefreshstitem"
        Me.BtnRefreshstitem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshstitem.TabIndex = 522
        Me.BtnRefreshstitem.TabStop = False
        Me.BtnRefreshstitem.UseVisualStyleBackColor = True
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Image = CType(resources.GetObject("BtnRefresh.Image"), System.Drawing.Image)
        Me.BtnRefresh.Location = New System.Drawing.Point(829, 76)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefresh.TabIndex = 521
        Me.BtnRefresh.TabStop = False
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'LbStcount
        '
        Me.LbStcount.AutoSize = True
        Me.LbStcount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcount.Location = New System.Drawing.Point(572, 109)
        Me.LbStcount.Name = "LbStcount"
        Me.LbStcount.Size = New System.Drawing.Size(50, 13)
        Me.LbStcount.TabIndex = 520
        Me.LbStcount.Text = "หน่วยนับ"
        '
        'ComboStcount
        '
        Me.ComboStcount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStcount.FormattingEnabled = True
        Me.ComboStcount.Location = New System.Drawing.Point(669, 106)
        Me.ComboStcount.Name = "ComboStcount"
        Me.ComboStcount.Size = New System.Drawing.Size(154, 21)
        Me.ComboStcount.TabIndex = 518
        '
        'LbStgroupcode
        '
        Me.LbStgroupcode.AutoSize = True
        Me.LbStgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStgroupcode.Location = New System.Drawing.Point(572, 82)
        Me.LbStgroupcode.Name = "LbStgroupcode"
        Me.LbStgroupcode.Size = New System.Drawing.Size(53, 13)
        Me.LbStgroupcode.TabIndex = 517
        Me.LbStgroupcode.Text = "กลุ่มสินค้า"
        '
        'ComboStgroupcode
        '
        Me.ComboStgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStgroupcode.FormattingEnabled = True
        Me.ComboStgroupcode.Location = New System.Drawing.Point(669, 79)
        Me.ComboStgroupcode.Name = "ComboStgroupcode"
        Me.ComboStgroupcode.Size = New System.Drawing.Size(154, 21)
        Me.ComboStgroupcode.TabIndex = 516
        '
        'ComboMonthend
        '
        Me.ComboMonthend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMonthend.FormattingEnabled = True
        Me.ComboMonthend.Items.AddRange(New Object() {"01 = มกราคม", "02 = กุมภาพันธ์", "03 = มีนาคม", "04 = เมษายน", "05 = พฤษภาคม", "06 = มิถุนายน", "07 = กรกฎาคม", "08 = สิงหาคม", "09 = กันยายน", "10 = ตุลาคม", "11 = พฤศจิกายน", "12 = ธันวาคม"})
        Me.ComboMonthend.Location = New System.Drawing.Point(669, 53)
        Me.ComboMonthend.Name = "ComboMonthend"
        Me.ComboMonthend.Size = New System.Drawing.Size(100, 21)
        Me.ComboMonthend.TabIndex = 515
        '
        'TxtYearend
        '
        Me.TxtYearend.Location = New System.Drawing.Point(775, 53)
        Me.TxtYearend.Mask = "0000"
        Me.TxtYearend.Name = "TxtYearend"
        Me.TxtYearend.Size = New System.Drawing.Size(48, 20)
        Me.TxtYearend.TabIndex = 514
        '
        'LbMonthend
        '
        Me.LbMonthend.AutoSize = True
        Me.LbMonthend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMonthend.Location = New System.Drawing.Point(572, 56)
        Me.LbMonthend.Name = "LbMonthend"
        Me.LbMonthend.Size = New System.Drawing.Size(57, 13)
        Me.LbMonthend.TabIndex = 513
        Me.LbMonthend.Text = "ถึงเดือน/ปี"
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(775, 27)
        Me.TxtYear.Mask = "0000"
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(48, 20)
        Me.TxtYear.TabIndex = 511
        '
        'LbMonthbegin
        '
        Me.LbMonthbegin.AutoSize = True
        Me.LbMonthbegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMonthbegin.Location = New System.Drawing.Point(572, 30)
        Me.LbMonthbegin.Name = "LbMonthbegin"
        Me.LbMonthbegin.Size = New System.Drawing.Size(45, 13)
        Me.LbMonthbegin.TabIndex = 510
        Me.LbMonthbegin.Text = "เดือน/ปี"
        '
        'ComboPapersize
        '
        Me.ComboPapersize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPapersize.FormattingEnabled = True
        Me.ComboPapersize.Items.AddRange(New Object() {"ขนาดเล็ก", "ขนาดใหญ่"})
        Me.ComboPapersize.Location = New System.Drawing.Point(669, 106)
        Me.ComboPapersize.Name = "ComboPapersize"
        Me.ComboPapersize.Size = New System.Drawing.Size(154, 21)
        Me.ComboPapersize.TabIndex = 235
        '
        'LbPapersize
        '
        Me.LbPapersize.AutoSize = True
        Me.LbPapersize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPapersize.Location = New System.Drawing.Point(572, 109)
        Me.LbPapersize.Name = "LbPapersize"
        Me.LbPapersize.Size = New System.Drawing.Size(74, 13)
        Me.LbPapersize.TabIndex = 236
        Me.LbPapersize.Text = "ขนาดการพิมพ์"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(6, 768)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(983, 12)
        Me.ProgressBar.TabIndex = 234
        '
        'LbMonth
        '
        Me.LbMonth.AutoSize = True
        Me.LbMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMonth.Location = New System.Drawing.Point(572, 190)
        Me.LbMonth.Name = "LbMonth"
        Me.LbMonth.Size = New System.Drawing.Size(33, 13)
        Me.LbMonth.TabIndex = 233
        Me.LbMonth.Text = "เดือน"
        '
        'ComboMonth
        '
        Me.ComboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMonth.FormattingEnabled = True
        Me.ComboMonth.Items.AddRange(New Object() {"01 = มกราคม", "02 = กุมภาพันธ์", "03 = มีนาคม", "04 = เมษายน", "05 = พฤษภาคม", "06 = มิถุนายน", "07 = กรกฎาคม", "08 = สิงหาคม", "09 = กันยายน", "10 = ตุลาคม", "11 = พฤศจิกายน", "12 = ธันวาคม"})
        Me.ComboMonth.Location = New System.Drawing.Point(669, 194)
        Me.ComboMonth.Name = "ComboMonth"
        Me.ComboMonth.Size = New System.Drawing.Size(100, 21)
        Me.ComboMonth.TabIndex = 232
        '
        'BtnRefreshAr
        '
        Me.BtnRefreshAr.Image = CType(resources.GetObject("BtnRefreshAr.Image"), System.Drawing.Image)
        Me.BtnRefreshAr.Location = New System.Drawing.Point(829, 77)
        Me.BtnRefreshAr.Name = "BtnRefreshAr"
        Me.BtnRefreshAr.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshAr.TabIndex = 229
        Me.BtnRefreshAr.TabStop = False
        Me.BtnRefreshAr.UseVisualStyleBackColor = True
        '
        'BtnRefreshAp
        '
        Me.BtnRefreshAp.Image = CType(resources.GetObject("BtnRefreshAp.Image"), System.Drawing.Image)
        Me.BtnRefreshAp.Location = New System.Drawing.Point(829, 158)
        Me.BtnRefreshAp.Name = "BtnRefreshAp"
        Me.BtnRefreshAp.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshAp.TabIndex = 228
        Me.BtnRefreshAp.TabStop = False
        Me.BtnRefreshAp.UseVisualStyleBackColor = True
        '
        'ComboApgroupcode
        '
        Me.ComboApgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboApgroupcode.FormattingEnabled = True
        Me.ComboApgroupcode.Location = New System.Drawing.Point(669, 160)
        Me.ComboApgroupcode.Name = "ComboApgroupcode"
        Me.ComboApgroupcode.Size = New System.Drawing.Size(154, 21)
        Me.ComboApgroupcode.TabIndex = 226
        '
        'LbApgroupcode
        '
        Me.LbApgroupcode.AutoSize = True
        Me.LbApgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApgroupcode.Location = New System.Drawing.Point(572, 163)
        Me.LbApgroupcode.Name = "LbApgroupcode"
        Me.LbApgroupcode.Size = New System.Drawing.Size(91, 13)
        Me.LbApgroupcode.TabIndex = 227
        Me.LbApgroupcode.Text = "รหัสกลุ่มผู้จำหน่าย"
        '
        'ComboArgroupcode
        '
        Me.ComboArgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArgroupcode.FormattingEnabled = True
        Me.ComboArgroupcode.Location = New System.Drawing.Point(669, 79)
        Me.ComboArgroupcode.Name = "ComboArgroupcode"
        Me.ComboArgroupcode.Size = New System.Drawing.Size(154, 21)
        Me.ComboArgroupcode.TabIndex = 224
        '
        'LbArgroupcode
        '
        Me.LbArgroupcode.AutoSize = True
        Me.LbArgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArgroupcode.Location = New System.Drawing.Point(572, 82)
        Me.LbArgroupcode.Name = "LbArgroupcode"
        Me.LbArgroupcode.Size = New System.Drawing.Size(71, 13)
        Me.LbArgroupcode.TabIndex = 225
        Me.LbArgroupcode.Text = "รหัสกลุ่มลูกค้า"
        '
        'ComboArlevel
        '
        Me.ComboArlevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArlevel.FormattingEnabled = True
        Me.ComboArlevel.Items.AddRange(New Object() {"A = ดีมาก", "B = ดี", "C = ปานกลาง", "D = พอใช้", "E = แย่", "F = Black list"})
        Me.ComboArlevel.Location = New System.Drawing.Point(669, 133)
        Me.ComboArlevel.Name = "ComboArlevel"
        Me.ComboArlevel.Size = New System.Drawing.Size(154, 21)
        Me.ComboArlevel.TabIndex = 222
        '
        'LbArlevel
        '
        Me.LbArlevel.AutoSize = True
        Me.LbArlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArlevel.Location = New System.Drawing.Point(572, 136)
        Me.LbArlevel.Name = "LbArlevel"
        Me.LbArlevel.Size = New System.Drawing.Size(57, 13)
        Me.LbArlevel.TabIndex = 223
        Me.LbArlevel.Text = "ระดับลูกค้า"
        '
        'ComboAplevel
        '
        Me.ComboAplevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAplevel.FormattingEnabled = True
        Me.ComboAplevel.Items.AddRange(New Object() {"A = ดีมาก", "B = ดี", "C = ปานกลาง", "D = พอใช้", "E = แย่", "F = Black list"})
        Me.ComboAplevel.Location = New System.Drawing.Point(669, 106)
        Me.ComboAplevel.Name = "ComboAplevel"
        Me.ComboAplevel.Size = New System.Drawing.Size(154, 21)
        Me.ComboAplevel.TabIndex = 220
        '
        'LbAplevel
        '
        Me.LbAplevel.AutoSize = True
        Me.LbAplevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAplevel.Location = New System.Drawing.Point(572, 109)
        Me.LbAplevel.Name = "LbAplevel"
        Me.LbAplevel.Size = New System.Drawing.Size(77, 13)
        Me.LbAplevel.TabIndex = 221
        Me.LbAplevel.Text = "ระดับผู้จำหน่าย"
        '
        'LbApcodeend
        '
        Me.LbApcodeend.AutoSize = True
        Me.LbApcodeend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcodeend.Location = New System.Drawing.Point(572, 239)
        Me.LbApcodeend.Name = "LbApcodeend"
        Me.LbApcodeend.Size = New System.Drawing.Size(38, 13)
        Me.LbApcodeend.TabIndex = 217
        Me.LbApcodeend.Text = "ถึงรหัส"
        Me.LbApcodeend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbApcodebegin
        '
        Me.LbApcodebegin.AutoSize = True
        Me.LbApcodebegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcodebegin.Location = New System.Drawing.Point(572, 216)
        Me.LbApcodebegin.Name = "LbApcodebegin"
        Me.LbApcodebegin.Size = New System.Drawing.Size(71, 13)
        Me.LbApcodebegin.TabIndex = 203
        Me.LbApcodebegin.Text = "รหัสผู้จำหน่าย"
        Me.LbApcodebegin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.TabControlFHD.TabIndex = 180
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Controls.Add(Me.ChartArlevel)
        Me.TabPage4.Controls.Add(Me.ChartSalearcode)
        Me.TabPage4.Controls.Add(Me.Panel3)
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
        'ChartArlevel
        '
        Me.ChartArlevel.CrosshairOptions.ArgumentLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ChartArlevel.CrosshairOptions.ValueLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        XyDiagram1.AxisX.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram1.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram1.AxisX.Range.SideMarginsEnabled = True
        XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram1.AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram1.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram1.AxisY.Range.SideMarginsEnabled = True
        XyDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartArlevel.Diagram = XyDiagram1
        Me.ChartArlevel.EmptyChartText.Antialiasing = False
        Me.ChartArlevel.Legend.AlignmentHorizontal = DevExpress.XtraCharts.LegendAlignmentHorizontal.Center
        Me.ChartArlevel.Legend.AlignmentVertical = DevExpress.XtraCharts.LegendAlignmentVertical.BottomOutside
        Me.ChartArlevel.Legend.Direction = DevExpress.XtraCharts.LegendDirection.LeftToRight
        Me.ChartArlevel.Legend.EquallySpacedItems = False
        Me.ChartArlevel.Legend.Visible = False
        Me.ChartArlevel.Location = New System.Drawing.Point(6, 471)
        Me.ChartArlevel.Name = "ChartArlevel"
        Me.ChartArlevel.PaletteName = "Opulent"
        Me.ChartArlevel.PaletteRepository.Add("New Color", New DevExpress.XtraCharts.Palette("New Color", DevExpress.XtraCharts.PaletteScaleMode.Repeat, New DevExpress.XtraCharts.PaletteEntry() {New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.Silver, System.Drawing.Color.Silver)}))
        SideBySideBarSeriesLabel1.LineVisible = True
        PointOptions1.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions1.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel1.PointOptions = PointOptions1
        Series1.Label = SideBySideBarSeriesLabel1
        Series1.Name = "A"
        Series1.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint1})
        SideBySideBarSeriesLabel2.LineVisible = True
        PointOptions2.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions2.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel2.PointOptions = PointOptions2
        Series2.Label = SideBySideBarSeriesLabel2
        Series2.Name = "B"
        Series2.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint2})
        SideBySideBarSeriesLabel3.LineVisible = True
        PointOptions3.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions3.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel3.PointOptions = PointOptions3
        Series3.Label = SideBySideBarSeriesLabel3
        Series3.Name = "C"
        Series3.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint3})
        SideBySideBarSeriesLabel4.LineVisible = True
        PointOptions4.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions4.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel4.PointOptions = PointOptions4
        Series4.Label = SideBySideBarSeriesLabel4
        Series4.Name = "D"
        Series4.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint4})
        SideBySideBarSeriesLabel5.LineVisible = True
        PointOptions5.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions5.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel5.PointOptions = PointOptions5
        Series5.Label = SideBySideBarSeriesLabel5
        Series5.Name = "E"
        Series5.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint5})
        SideBySideBarSeriesLabel6.LineVisible = True
        PointOptions6.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions6.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel6.PointOptions = PointOptions6
        Series6.Label = SideBySideBarSeriesLabel6
        Series6.Name = "F"
        Series6.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint6})
        Me.ChartArlevel.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1, Series2, Series3, Series4, Series5, Series6}
        SideBySideBarSeriesLabel7.LineVisible = True
        PointOptions7.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions7.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel7.PointOptions = PointOptions7
        Me.ChartArlevel.SeriesTemplate.Label = SideBySideBarSeriesLabel7
        Me.ChartArlevel.Size = New System.Drawing.Size(715, 308)
        Me.ChartArlevel.TabIndex = 124
        ChartTitle2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartTitle2.Text = "สรุปข้อมูลลูกค้าตามระดับลูกค้า "
        Me.ChartArlevel.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle2})
        '
        'ChartSalearcode
        '
        Me.ChartSalearcode.CrosshairOptions.ArgumentLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ChartSalearcode.CrosshairOptions.ValueLineColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(205, Byte), Integer))
        XyDiagram2.AxisX.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram2.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram2.AxisX.Range.SideMarginsEnabled = True
        XyDiagram2.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram2.AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram2.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram2.AxisY.Range.SideMarginsEnabled = True
        XyDiagram2.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartSalearcode.Diagram = XyDiagram2
        Me.ChartSalearcode.EmptyChartText.Antialiasing = False
        Me.ChartSalearcode.Legend.AlignmentHorizontal = DevExpress.XtraCharts.LegendAlignmentHorizontal.Center
        Me.ChartSalearcode.Legend.AlignmentVertical = DevExpress.XtraCharts.LegendAlignmentVertical.BottomOutside
        Me.ChartSalearcode.Legend.Direction = DevExpress.XtraCharts.LegendDirection.LeftToRight
        Me.ChartSalearcode.Legend.EquallySpacedItems = False
        Me.ChartSalearcode.Legend.Visible = False
        Me.ChartSalearcode.Location = New System.Drawing.Point(6, 158)
        Me.ChartSalearcode.Name = "ChartSalearcode"
        Me.ChartSalearcode.PaletteRepository.Add("New Color", New DevExpress.XtraCharts.Palette("New Color", DevExpress.XtraCharts.PaletteScaleMode.Repeat, New DevExpress.XtraCharts.PaletteEntry() {New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(107, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(224, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(132, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(67, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(205, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(83, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(0, Byte), Integer))), New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.Silver, System.Drawing.Color.Silver)}))
        PointSeriesLabel1.LineVisible = True
        PointOptions8.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions8.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointSeriesLabel1.PointOptions = PointOptions8
        Series7.Label = PointSeriesLabel1
        Series7.Name = "Series1"
        Series7.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint7, SeriesPoint8, SeriesPoint9, SeriesPoint10, SeriesPoint11, SeriesPoint12, SeriesPoint13, SeriesPoint14, SeriesPoint15, SeriesPoint16, SeriesPoint17, SeriesPoint18})
        Series7.View = LineSeriesView1
        Me.ChartSalearcode.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series7}
        PointSeriesLabel2.LineVisible = True
        PointOptions9.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions9.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointSeriesLabel2.PointOptions = PointOptions9
        Me.ChartSalearcode.SeriesTemplate.Label = PointSeriesLabel2
        Me.ChartSalearcode.SeriesTemplate.View = LineSeriesView2
        Me.ChartSalearcode.Size = New System.Drawing.Size(715, 307)
        Me.ChartSalearcode.TabIndex = 123
        ChartTitle1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartTitle1.Text = "สรุปข้อมูลลูกค้าที่ยังคงอยู่ประจำปี"
        Me.ChartSalearcode.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle1})
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Panel3.Controls.Add(Me.LbStcodetotal)
        Me.Panel3.Controls.Add(Me.TxtStcodetotal)
        Me.Panel3.Location = New System.Drawing.Point(491, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(230, 100)
        Me.Panel3.TabIndex = 116
        '
        'LbStcodetotal
        '
        Me.LbStcodetotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcodetotal.Location = New System.Drawing.Point(3, 9)
        Me.LbStcodetotal.Name = "LbStcodetotal"
        Me.LbStcodetotal.Size = New System.Drawing.Size(224, 16)
        Me.LbStcodetotal.TabIndex = 2
        Me.LbStcodetotal.Text = "จำนวนสินค้าทั้งหมด"
        Me.LbStcodetotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtStcodetotal
        '
        Me.TxtStcodetotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtStcodetotal.Location = New System.Drawing.Point(3, 50)
        Me.TxtStcodetotal.Name = "TxtStcodetotal"
        Me.TxtStcodetotal.Size = New System.Drawing.Size(221, 24)
        Me.TxtStcodetotal.TabIndex = 1
        Me.TxtStcodetotal.Text = "0"
        Me.TxtStcodetotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Panel2.Controls.Add(Me.LbApcodetotal)
        Me.Panel2.Controls.Add(Me.TxtApcodetotal)
        Me.Panel2.Location = New System.Drawing.Point(242, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(243, 100)
        Me.Panel2.TabIndex = 1
        '
        'LbApcodetotal
        '
        Me.LbApcodetotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcodetotal.Location = New System.Drawing.Point(3, 9)
        Me.LbApcodetotal.Name = "LbApcodetotal"
        Me.LbApcodetotal.Size = New System.Drawing.Size(235, 16)
        Me.LbApcodetotal.TabIndex = 2
        Me.LbApcodetotal.Text = "จำนวนผู้จำหน่ายทั้งหมด"
        Me.LbApcodetotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtApcodetotal
        '
        Me.TxtApcodetotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtApcodetotal.Location = New System.Drawing.Point(3, 50)
        Me.TxtApcodetotal.Name = "TxtApcodetotal"
        Me.TxtApcodetotal.Size = New System.Drawing.Size(235, 24)
        Me.TxtApcodetotal.TabIndex = 1
        Me.TxtApcodetotal.Text = "0"
        Me.TxtApcodetotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Panel1.Controls.Add(Me.TxtArcodetotal)
        Me.Panel1.Controls.Add(Me.LbArcodetotal)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(230, 100)
        Me.Panel1.TabIndex = 0
        '
        'TxtArcodetotal
        '
        Me.TxtArcodetotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtArcodetotal.Location = New System.Drawing.Point(6, 50)
        Me.TxtArcodetotal.Name = "TxtArcodetotal"
        Me.TxtArcodetotal.Size = New System.Drawing.Size(221, 24)
        Me.TxtArcodetotal.TabIndex = 1
        Me.TxtArcodetotal.Text = "0"
        Me.TxtArcodetotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbArcodetotal
        '
        Me.LbArcodetotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcodetotal.Location = New System.Drawing.Point(3, 9)
        Me.LbArcodetotal.Name = "LbArcodetotal"
        Me.LbArcodetotal.Size = New System.Drawing.Size(224, 16)
        Me.LbArcodetotal.TabIndex = 0
        Me.LbArcodetotal.Text = "จำนวนลูกค้าทั้งหมด"
        Me.LbArcodetotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PrintForm
        '
        Me.PrintForm.DocumentName = "document"
        Me.PrintForm.Form = Me
        Me.PrintForm.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm.PrinterSettings = CType(resources.GetObject("PrintForm.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm.PrintFileName = Nothing
        '
        'Frm_repbasiccode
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
        Me.Name = "Frm_repbasiccode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "รายงานข้อมูลพื้นฐาน"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxConditionhead.ResumeLayout(False)
        Me.GroupBoxConditionhead.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartArlevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XyDiagram2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartSalearcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
