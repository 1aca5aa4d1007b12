Partial Class Frm_showanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'The tabs, grids and charts are laid out as Formsizemode's ORG sizes have them,
    'each grid column bound to the field its tab's code fills, the tabs in the order of
    'TabControl_Selected and PrintData.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SeriesSaleYear1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SeriesSaleDay1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SeriesSaleDay2 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SeriesProfit1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.LbSaleyear = New System.Windows.Forms.Label()
        Me.TxtSaleyear = New System.Windows.Forms.TextBox()
        Me.BtnGenSaleyear = New System.Windows.Forms.Button()
        Me.BtnPrintSaleyear = New System.Windows.Forms.Button()
        Me.ChartSaleYear = New DevExpress.XtraCharts.ChartControl()
        Me.LbTotalSaleyear = New System.Windows.Forms.Label()
        Me.LbBeginSaleday = New System.Windows.Forms.Label()
        Me.TxtBeginSaleday = New DevExpress.XtraEditors.DateEdit()
        Me.LbEndSaleday = New System.Windows.Forms.Label()
        Me.TxtEndSaleday = New DevExpress.XtraEditors.DateEdit()
        Me.BtnGenSaleday = New System.Windows.Forms.Button()
        Me.BtnPrintSaleday = New System.Windows.Forms.Button()
        Me.GridControlSaleday = New DevExpress.XtraGrid.GridControl()
        Me.ChartSaleDay = New DevExpress.XtraCharts.ChartControl()
        Me.LbSaletime = New System.Windows.Forms.Label()
        Me.LbBegincode = New System.Windows.Forms.Label()
        Me.TxtBegincode = New System.Windows.Forms.TextBox()
        Me.BtnSeekBegincode = New System.Windows.Forms.Button()
        Me.LbEndcode = New System.Windows.Forms.Label()
        Me.TxtEndcode = New System.Windows.Forms.TextBox()
        Me.BtnSeekEndcode = New System.Windows.Forms.Button()
        Me.BtnGenStremain = New System.Windows.Forms.Button()
        Me.BtnPrintStremain = New System.Windows.Forms.Button()
        Me.GridControlStcard = New DevExpress.XtraGrid.GridControl()
        Me.ProgressBarStock = New System.Windows.Forms.ProgressBar()
        Me.LbBegintop = New System.Windows.Forms.Label()
        Me.TxtBegintop = New DevExpress.XtraEditors.DateEdit()
        Me.LbEndtop = New System.Windows.Forms.Label()
        Me.TxtEndtop = New DevExpress.XtraEditors.DateEdit()
        Me.LbTopcondition = New System.Windows.Forms.Label()
        Me.ComboTop = New System.Windows.Forms.ComboBox()
        Me.LbTopquan = New System.Windows.Forms.Label()
        Me.TxtTop = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTopsale = New System.Windows.Forms.Label()
        Me.BtnGenTopsale = New System.Windows.Forms.Button()
        Me.BtnPrintTopsale = New System.Windows.Forms.Button()
        Me.GridControlTop = New DevExpress.XtraGrid.GridControl()
        Me.LbStcheck = New System.Windows.Forms.Label()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        Me.LbStgroupcode = New System.Windows.Forms.Label()
        Me.ComboStgroupcode = New System.Windows.Forms.ComboBox()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.LbStcodebegin = New System.Windows.Forms.Label()
        Me.TxtMultibegin = New System.Windows.Forms.TextBox()
        Me.BtnSeekBegin = New System.Windows.Forms.Button()
        Me.LbStcodeend = New System.Windows.Forms.Label()
        Me.TxtMultiend = New System.Windows.Forms.TextBox()
        Me.BtnSeekEnd = New System.Windows.Forms.Button()
        Me.BtnCalclowstock = New System.Windows.Forms.Button()
        Me.BtnLow = New System.Windows.Forms.Button()
        Me.GridControlStlowhigh = New DevExpress.XtraGrid.GridControl()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.LbYearprofit = New System.Windows.Forms.Label()
        Me.TxtYearprofit = New System.Windows.Forms.TextBox()
        Me.BtnGenprofit = New System.Windows.Forms.Button()
        Me.BtnPrintprofit = New System.Windows.Forms.Button()
        Me.ChartProfit = New DevExpress.XtraCharts.ChartControl()
        Me.LbProfit = New System.Windows.Forms.Label()
        Me.GridControlProfit = New DevExpress.XtraGrid.GridControl()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LbTotalall = New System.Windows.Forms.Label()
        Me.LbTotalcost = New System.Windows.Forms.Label()
        Me.LbTotalprofit = New System.Windows.Forms.Label()
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.TxtArcode = New System.Windows.Forms.TextBox()
        Me.BtnArcode = New System.Windows.Forms.Button()
        Me.LbYearar = New System.Windows.Forms.Label()
        Me.TxtYearar = New System.Windows.Forms.TextBox()
        Me.BtnYearar = New System.Windows.Forms.Button()
        Me.BtnCapar = New System.Windows.Forms.Button()
        Me.LbArname = New System.Windows.Forms.Label()
        Me.TxtArname = New System.Windows.Forms.Label()
        Me.LbAraddr = New System.Windows.Forms.Label()
        Me.TxtAraddr1 = New System.Windows.Forms.Label()
        Me.LbArtel = New System.Windows.Forms.Label()
        Me.TxtArtel = New System.Windows.Forms.Label()
        Me.LbLastdate = New System.Windows.Forms.Label()
        Me.TxtLastdate = New System.Windows.Forms.Label()
        Me.LbLastdoc = New System.Windows.Forms.Label()
        Me.TxtLastdoc = New System.Windows.Forms.Label()
        Me.LbLaststcode = New System.Windows.Forms.Label()
        Me.TxtLaststcode = New System.Windows.Forms.Label()
        Me.LbCalcdate = New System.Windows.Forms.Label()
        Me.TxtCalcdate = New System.Windows.Forms.Label()
        Me.TxtTotalallar = New System.Windows.Forms.Label()
        Me.TxtTotalcostar = New System.Windows.Forms.Label()
        Me.TxtTotalprofitar = New System.Windows.Forms.Label()
        Me.GridControlAr = New DevExpress.XtraGrid.GridControl()
        Me.GridControlArmonth = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSaleday = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Days = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ShowTotalall = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridViewStcard = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Remainquan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Amount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Costtype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridViewTop = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridViewStlowhigh = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stcodelow = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdeslow = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Minquan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Maxquan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stremains = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Instocks = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Outstocks = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Remainquanlow = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Costlow = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Sumcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridViewProfit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Months = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalall = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridViewAr = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.StcodeAr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.StdesAr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SunquanAr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SumamountAr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridViewArmonth = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MonthsAr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TotalAr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TotalcostAr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ParofitAr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpCalc2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpCalc = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpOutstock = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpOutcost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpOutsumcost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemTextEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintForm = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ChartSaleYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginSaleday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndSaleday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlSaleday, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartSaleDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlStcard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBegintop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndtop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlStlowhigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartProfit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlProfit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlAr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlArmonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SeriesSaleYear1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SeriesSaleDay1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SeriesSaleDay2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SeriesProfit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripClear, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 25)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripPrint
        '
        Me.ToolStripPrint.Name = "ToolStripPrint"
        Me.ToolStripPrint.Size = New System.Drawing.Size(90, 22)
        Me.ToolStripPrint.Text = "พิมพ์ (F5)"
        '
        'ToolStripDesign
        '
        Me.ToolStripDesign.Name = "ToolStripDesign"
        Me.ToolStripDesign.Size = New System.Drawing.Size(90, 22)
        Me.ToolStripDesign.Text = "ออกแบบ (F6)"
        '
        'ToolStripClear
        '
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(90, 22)
        Me.ToolStripClear.Text = "ล้างหน้าจอ (F4)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 22)
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(90, 22)
        Me.ToolStripExit.Text = "ออก (Esc)"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Controls.Add(Me.TabPage7)
        Me.TabControl.Controls.Add(Me.TabPage5)
        Me.TabControl.Controls.Add(Me.TabPage6)
        Me.TabControl.Location = New System.Drawing.Point(0, 28)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 548)
        Me.TabControl.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LbSaleyear)
        Me.TabPage1.Controls.Add(Me.TxtSaleyear)
        Me.TabPage1.Controls.Add(Me.BtnGenSaleyear)
        Me.TabPage1.Controls.Add(Me.BtnPrintSaleyear)
        Me.TabPage1.Controls.Add(Me.ChartSaleYear)
        Me.TabPage1.Controls.Add(Me.LbTotalSaleyear)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 522)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ยอดขายประจำปี"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.LbBeginSaleday)
        Me.TabPage2.Controls.Add(Me.TxtBeginSaleday)
        Me.TabPage2.Controls.Add(Me.LbEndSaleday)
        Me.TabPage2.Controls.Add(Me.TxtEndSaleday)
        Me.TabPage2.Controls.Add(Me.BtnGenSaleday)
        Me.TabPage2.Controls.Add(Me.BtnPrintSaleday)
        Me.TabPage2.Controls.Add(Me.GridControlSaleday)
        Me.TabPage2.Controls.Add(Me.ChartSaleDay)
        Me.TabPage2.Controls.Add(Me.LbSaletime)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(996, 522)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ยอดขายประจำวัน"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.LbBegincode)
        Me.TabPage3.Controls.Add(Me.TxtBegincode)
        Me.TabPage3.Controls.Add(Me.BtnSeekBegincode)
        Me.TabPage3.Controls.Add(Me.LbEndcode)
        Me.TabPage3.Controls.Add(Me.TxtEndcode)
        Me.TabPage3.Controls.Add(Me.BtnSeekEndcode)
        Me.TabPage3.Controls.Add(Me.BtnGenStremain)
        Me.TabPage3.Controls.Add(Me.BtnPrintStremain)
        Me.TabPage3.Controls.Add(Me.GridControlStcard)
        Me.TabPage3.Controls.Add(Me.ProgressBarStock)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(996, 522)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "สินค้าคงเหลือ"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LbBegintop)
        Me.TabPage4.Controls.Add(Me.TxtBegintop)
        Me.TabPage4.Controls.Add(Me.LbEndtop)
        Me.TabPage4.Controls.Add(Me.TxtEndtop)
        Me.TabPage4.Controls.Add(Me.LbTopcondition)
        Me.TabPage4.Controls.Add(Me.ComboTop)
        Me.TabPage4.Controls.Add(Me.LbTopquan)
        Me.TabPage4.Controls.Add(Me.TxtTop)
        Me.TabPage4.Controls.Add(Me.LbTopsale)
        Me.TabPage4.Controls.Add(Me.BtnGenTopsale)
        Me.TabPage4.Controls.Add(Me.BtnPrintTopsale)
        Me.TabPage4.Controls.Add(Me.GridControlTop)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(996, 522)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "สินค้าขายดี"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.LbStcheck)
        Me.TabPage7.Controls.Add(Me.ComboType)
        Me.TabPage7.Controls.Add(Me.LbStgroupcode)
        Me.TabPage7.Controls.Add(Me.ComboStgroupcode)
        Me.TabPage7.Controls.Add(Me.BtnRefresh)
        Me.TabPage7.Controls.Add(Me.LbStcodebegin)
        Me.TabPage7.Controls.Add(Me.TxtMultibegin)
        Me.TabPage7.Controls.Add(Me.BtnSeekBegin)
        Me.TabPage7.Controls.Add(Me.LbStcodeend)
        Me.TabPage7.Controls.Add(Me.TxtMultiend)
        Me.TabPage7.Controls.Add(Me.BtnSeekEnd)
        Me.TabPage7.Controls.Add(Me.BtnCalclowstock)
        Me.TabPage7.Controls.Add(Me.BtnLow)
        Me.TabPage7.Controls.Add(Me.GridControlStlowhigh)
        Me.TabPage7.Controls.Add(Me.ProgressBar)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(996, 522)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "สินค้าต่ำกว่า/สูงกว่าที่กำหนด"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.LbYearprofit)
        Me.TabPage5.Controls.Add(Me.TxtYearprofit)
        Me.TabPage5.Controls.Add(Me.BtnGenprofit)
        Me.TabPage5.Controls.Add(Me.BtnPrintprofit)
        Me.TabPage5.Controls.Add(Me.ChartProfit)
        Me.TabPage5.Controls.Add(Me.LbProfit)
        Me.TabPage5.Controls.Add(Me.GridControlProfit)
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(996, 522)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "กำไรขาดทุน"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.LbArcode)
        Me.TabPage6.Controls.Add(Me.TxtArcode)
        Me.TabPage6.Controls.Add(Me.BtnArcode)
        Me.TabPage6.Controls.Add(Me.LbYearar)
        Me.TabPage6.Controls.Add(Me.TxtYearar)
        Me.TabPage6.Controls.Add(Me.BtnYearar)
        Me.TabPage6.Controls.Add(Me.BtnCapar)
        Me.TabPage6.Controls.Add(Me.LbArname)
        Me.TabPage6.Controls.Add(Me.TxtArname)
        Me.TabPage6.Controls.Add(Me.LbAraddr)
        Me.TabPage6.Controls.Add(Me.TxtAraddr1)
        Me.TabPage6.Controls.Add(Me.LbArtel)
        Me.TabPage6.Controls.Add(Me.TxtArtel)
        Me.TabPage6.Controls.Add(Me.LbLastdate)
        Me.TabPage6.Controls.Add(Me.TxtLastdate)
        Me.TabPage6.Controls.Add(Me.LbLastdoc)
        Me.TabPage6.Controls.Add(Me.TxtLastdoc)
        Me.TabPage6.Controls.Add(Me.LbLaststcode)
        Me.TabPage6.Controls.Add(Me.TxtLaststcode)
        Me.TabPage6.Controls.Add(Me.LbCalcdate)
        Me.TabPage6.Controls.Add(Me.TxtCalcdate)
        Me.TabPage6.Controls.Add(Me.TxtTotalallar)
        Me.TabPage6.Controls.Add(Me.TxtTotalcostar)
        Me.TabPage6.Controls.Add(Me.TxtTotalprofitar)
        Me.TabPage6.Controls.Add(Me.GridControlAr)
        Me.TabPage6.Controls.Add(Me.GridControlArmonth)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(996, 522)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "วิเคราะห์ลูกค้า"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'LbSaleyear
        '
        Me.LbSaleyear.AutoSize = True
        Me.LbSaleyear.Location = New System.Drawing.Point(15, 16)
        Me.LbSaleyear.Name = "LbSaleyear"
        Me.LbSaleyear.Size = New System.Drawing.Size(20, 13)
        Me.LbSaleyear.TabIndex = 0
        Me.LbSaleyear.Text = "ปี"
        '
        'TxtSaleyear
        '
        Me.TxtSaleyear.Location = New System.Drawing.Point(90, 13)
        Me.TxtSaleyear.Name = "TxtSaleyear"
        Me.TxtSaleyear.Size = New System.Drawing.Size(167, 20)
        Me.TxtSaleyear.TabIndex = 1
        '
        'BtnGenSaleyear
        '
        Me.BtnGenSaleyear.Location = New System.Drawing.Point(265, 13)
        Me.BtnGenSaleyear.Name = "BtnGenSaleyear"
        Me.BtnGenSaleyear.Size = New System.Drawing.Size(40, 23)
        Me.BtnGenSaleyear.TabIndex = 2
        Me.BtnGenSaleyear.Text = "แสดง"
        Me.BtnGenSaleyear.UseVisualStyleBackColor = True
        '
        'BtnPrintSaleyear
        '
        Me.BtnPrintSaleyear.Location = New System.Drawing.Point(309, 13)
        Me.BtnPrintSaleyear.Name = "BtnPrintSaleyear"
        Me.BtnPrintSaleyear.Size = New System.Drawing.Size(40, 23)
        Me.BtnPrintSaleyear.TabIndex = 3
        Me.BtnPrintSaleyear.Text = "พิมพ์"
        Me.BtnPrintSaleyear.UseVisualStyleBackColor = True
        '
        'ChartSaleYear
        '
        Me.ChartSaleYear.Location = New System.Drawing.Point(15, 46)
        Me.ChartSaleYear.Name = "ChartSaleYear"
        Me.ChartSaleYear.Legend.Visible = False
        SeriesSaleYear1.Name = "Sale"
        Me.ChartSaleYear.SeriesSerializable = New DevExpress.XtraCharts.Series() {SeriesSaleYear1}
        Me.ChartSaleYear.Size = New System.Drawing.Size(965, 430)
        Me.ChartSaleYear.TabIndex = 4
        '
        'LbTotalSaleyear
        '
        Me.LbTotalSaleyear.AutoSize = True
        Me.LbTotalSaleyear.Location = New System.Drawing.Point(15, 490)
        Me.LbTotalSaleyear.Name = "LbTotalSaleyear"
        Me.LbTotalSaleyear.Size = New System.Drawing.Size(60, 13)
        Me.LbTotalSaleyear.TabIndex = 5
        Me.LbTotalSaleyear.Text = "ยอดขายรวม"
        '
        'LbBeginSaleday
        '
        Me.LbBeginSaleday.AutoSize = True
        Me.LbBeginSaleday.Location = New System.Drawing.Point(15, 16)
        Me.LbBeginSaleday.Name = "LbBeginSaleday"
        Me.LbBeginSaleday.Size = New System.Drawing.Size(60, 13)
        Me.LbBeginSaleday.TabIndex = 0
        Me.LbBeginSaleday.Text = "จากวันที่"
        '
        'TxtBeginSaleday
        '
        Me.TxtBeginSaleday.EditValue = New Date(2007, 3, 26, 0, 0, 0, 0)
        Me.TxtBeginSaleday.Location = New System.Drawing.Point(90, 13)
        Me.TxtBeginSaleday.Name = "TxtBeginSaleday"
        Me.TxtBeginSaleday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBeginSaleday.Size = New System.Drawing.Size(130, 20)
        Me.TxtBeginSaleday.TabIndex = 1
        '
        'LbEndSaleday
        '
        Me.LbEndSaleday.AutoSize = True
        Me.LbEndSaleday.Location = New System.Drawing.Point(240, 16)
        Me.LbEndSaleday.Name = "LbEndSaleday"
        Me.LbEndSaleday.Size = New System.Drawing.Size(60, 13)
        Me.LbEndSaleday.TabIndex = 2
        Me.LbEndSaleday.Text = "ถึงวันที่"
        '
        'TxtEndSaleday
        '
        Me.TxtEndSaleday.EditValue = New Date(2007, 3, 26, 0, 0, 0, 0)
        Me.TxtEndSaleday.Location = New System.Drawing.Point(320, 13)
        Me.TxtEndSaleday.Name = "TxtEndSaleday"
        Me.TxtEndSaleday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndSaleday.Size = New System.Drawing.Size(130, 20)
        Me.TxtEndSaleday.TabIndex = 3
        '
        'BtnGenSaleday
        '
        Me.BtnGenSaleday.Location = New System.Drawing.Point(481, 13)
        Me.BtnGenSaleday.Name = "BtnGenSaleday"
        Me.BtnGenSaleday.Size = New System.Drawing.Size(40, 23)
        Me.BtnGenSaleday.TabIndex = 4
        Me.BtnGenSaleday.Text = "แสดง"
        Me.BtnGenSaleday.UseVisualStyleBackColor = True
        '
        'BtnPrintSaleday
        '
        Me.BtnPrintSaleday.Location = New System.Drawing.Point(526, 13)
        Me.BtnPrintSaleday.Name = "BtnPrintSaleday"
        Me.BtnPrintSaleday.Size = New System.Drawing.Size(40, 23)
        Me.BtnPrintSaleday.TabIndex = 5
        Me.BtnPrintSaleday.Text = "พิมพ์"
        Me.BtnPrintSaleday.UseVisualStyleBackColor = True
        '
        'GridControlSaleday
        '
        Me.GridControlSaleday.MainView = Me.GridViewSaleday
        Me.GridControlSaleday.Location = New System.Drawing.Point(13, 46)
        Me.GridControlSaleday.Name = "GridControlSaleday"
        Me.GridControlSaleday.Size = New System.Drawing.Size(255, 465)
        Me.GridControlSaleday.TabIndex = 6
        Me.GridControlSaleday.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSaleday, Me.GridView5})
        '
        'GridViewSaleday
        '
        Me.GridViewSaleday.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Days, Me.ShowTotalall})
        Me.GridViewSaleday.GridControl = Me.GridControlSaleday
        Me.GridViewSaleday.Name = "GridViewSaleday"
        Me.GridViewSaleday.OptionsBehavior.Editable = False
        Me.GridViewSaleday.OptionsView.ShowGroupPanel = False
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.GridControlSaleday
        Me.GridView5.Name = "GridView5"
        '
        'Days
        '
        Me.Days.Caption = "วันที่"
        Me.Days.FieldName = "Days"
        Me.Days.Name = "Days"
        Me.Days.Visible = True
        Me.Days.VisibleIndex = 0
        Me.Days.Width = 100
        '
        'ShowTotalall
        '
        Me.ShowTotalall.Caption = "ยอดขาย"
        Me.ShowTotalall.FieldName = "ShowTotalall"
        Me.ShowTotalall.Name = "ShowTotalall"
        Me.ShowTotalall.Visible = True
        Me.ShowTotalall.VisibleIndex = 1
        Me.ShowTotalall.Width = 120
        '
        'ChartSaleDay
        '
        Me.ChartSaleDay.Location = New System.Drawing.Point(286, 47)
        Me.ChartSaleDay.Name = "ChartSaleDay"
        Me.ChartSaleDay.Legend.Visible = True
        SeriesSaleDay1.Name = "Quan"
        SeriesSaleDay2.Name = "Amount"
        Me.ChartSaleDay.SeriesSerializable = New DevExpress.XtraCharts.Series() {SeriesSaleDay1, SeriesSaleDay2}
        Me.ChartSaleDay.Size = New System.Drawing.Size(693, 434)
        Me.ChartSaleDay.TabIndex = 7
        '
        'LbSaletime
        '
        Me.LbSaletime.AutoSize = True
        Me.LbSaletime.Location = New System.Drawing.Point(525, 491)
        Me.LbSaletime.Name = "LbSaletime"
        Me.LbSaletime.Size = New System.Drawing.Size(80, 13)
        Me.LbSaletime.TabIndex = 8
        Me.LbSaletime.Text = "ช่วงเวลาการขาย"
        '
        'LbBegincode
        '
        Me.LbBegincode.AutoSize = True
        Me.LbBegincode.Location = New System.Drawing.Point(240, 16)
        Me.LbBegincode.Name = "LbBegincode"
        Me.LbBegincode.Size = New System.Drawing.Size(60, 13)
        Me.LbBegincode.TabIndex = 0
        Me.LbBegincode.Text = "จากรหัสสินค้า"
        '
        'TxtBegincode
        '
        Me.TxtBegincode.Location = New System.Drawing.Point(320, 13)
        Me.TxtBegincode.Name = "TxtBegincode"
        Me.TxtBegincode.Size = New System.Drawing.Size(120, 20)
        Me.TxtBegincode.TabIndex = 1
        '
        'BtnSeekBegincode
        '
        Me.BtnSeekBegincode.Location = New System.Drawing.Point(445, 12)
        Me.BtnSeekBegincode.Name = "BtnSeekBegincode"
        Me.BtnSeekBegincode.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekBegincode.TabIndex = 2
        Me.BtnSeekBegincode.Text = "..."
        Me.BtnSeekBegincode.UseVisualStyleBackColor = True
        '
        'LbEndcode
        '
        Me.LbEndcode.AutoSize = True
        Me.LbEndcode.Location = New System.Drawing.Point(490, 16)
        Me.LbEndcode.Name = "LbEndcode"
        Me.LbEndcode.Size = New System.Drawing.Size(60, 13)
        Me.LbEndcode.TabIndex = 3
        Me.LbEndcode.Text = "ถึงรหัสสินค้า"
        '
        'TxtEndcode
        '
        Me.TxtEndcode.Location = New System.Drawing.Point(570, 13)
        Me.TxtEndcode.Name = "TxtEndcode"
        Me.TxtEndcode.Size = New System.Drawing.Size(120, 20)
        Me.TxtEndcode.TabIndex = 4
        '
        'BtnSeekEndcode
        '
        Me.BtnSeekEndcode.Location = New System.Drawing.Point(695, 12)
        Me.BtnSeekEndcode.Name = "BtnSeekEndcode"
        Me.BtnSeekEndcode.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekEndcode.TabIndex = 5
        Me.BtnSeekEndcode.Text = "..."
        Me.BtnSeekEndcode.UseVisualStyleBackColor = True
        '
        'BtnGenStremain
        '
        Me.BtnGenStremain.Location = New System.Drawing.Point(896, 13)
        Me.BtnGenStremain.Name = "BtnGenStremain"
        Me.BtnGenStremain.Size = New System.Drawing.Size(40, 23)
        Me.BtnGenStremain.TabIndex = 6
        Me.BtnGenStremain.Text = "แสดง"
        Me.BtnGenStremain.UseVisualStyleBackColor = True
        '
        'BtnPrintStremain
        '
        Me.BtnPrintStremain.Location = New System.Drawing.Point(941, 13)
        Me.BtnPrintStremain.Name = "BtnPrintStremain"
        Me.BtnPrintStremain.Size = New System.Drawing.Size(40, 23)
        Me.BtnPrintStremain.TabIndex = 7
        Me.BtnPrintStremain.Text = "พิมพ์"
        Me.BtnPrintStremain.UseVisualStyleBackColor = True
        '
        'GridControlStcard
        '
        Me.GridControlStcard.MainView = Me.GridViewStcard
        Me.GridControlStcard.Location = New System.Drawing.Point(16, 46)
        Me.GridControlStcard.Name = "GridControlStcard"
        Me.GridControlStcard.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit2, Me.RepositoryItemCalcEdit2, Me.RpCalc2, Me.RpCalc, Me.RpOutstock, Me.RpOutcost, Me.RpOutsumcost, Me.RepositoryItemTextEdit4, Me.RepositoryItemTextEdit3, Me.RepositoryItemTextEdit5})
        Me.GridControlStcard.Size = New System.Drawing.Size(963, 451)
        Me.GridControlStcard.TabIndex = 8
        Me.GridControlStcard.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewStcard})
        '
        'GridViewStcard
        '
        Me.GridViewStcard.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stcode, Me.Stdes, Me.Stcount, Me.Remainquan, Me.Cost, Me.Amount, Me.Stdcost, Me.Costtype})
        Me.GridViewStcard.GridControl = Me.GridControlStcard
        Me.GridViewStcard.Name = "GridViewStcard"
        Me.GridViewStcard.OptionsBehavior.Editable = False
        Me.GridViewStcard.OptionsView.ShowGroupPanel = False
        '
        'Stcode
        '
        Me.Stcode.Caption = "รหัสสินค้า"
        Me.Stcode.FieldName = "Stcode"
        Me.Stcode.Name = "Stcode"
        Me.Stcode.Visible = True
        Me.Stcode.VisibleIndex = 0
        Me.Stcode.Width = 100
        '
        'Stdes
        '
        Me.Stdes.Caption = "รายละเอียด"
        Me.Stdes.FieldName = "Stdes"
        Me.Stdes.Name = "Stdes"
        Me.Stdes.Visible = True
        Me.Stdes.VisibleIndex = 1
        Me.Stdes.Width = 250
        '
        'Stcount
        '
        Me.Stcount.Caption = "หน่วยนับ"
        Me.Stcount.FieldName = "Stcount"
        Me.Stcount.Name = "Stcount"
        Me.Stcount.Visible = True
        Me.Stcount.VisibleIndex = 2
        Me.Stcount.Width = 80
        '
        'Remainquan
        '
        Me.Remainquan.Caption = "คงเหลือ"
        Me.Remainquan.FieldName = "Remainquan"
        Me.Remainquan.Name = "Remainquan"
        Me.Remainquan.Visible = True
        Me.Remainquan.VisibleIndex = 3
        Me.Remainquan.Width = 100
        '
        'Cost
        '
        Me.Cost.Caption = "ทุน/หน่วย"
        Me.Cost.FieldName = "Cost"
        Me.Cost.Name = "Cost"
        Me.Cost.Visible = True
        Me.Cost.VisibleIndex = 4
        Me.Cost.Width = 100
        '
        'Amount
        '
        Me.Amount.Caption = "มูลค่า"
        Me.Amount.FieldName = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.Visible = True
        Me.Amount.VisibleIndex = 5
        Me.Amount.Width = 120
        '
        'Stdcost
        '
        Me.Stdcost.Caption = "ทุนมาตรฐาน"
        Me.Stdcost.FieldName = "Stdcost"
        Me.Stdcost.Name = "Stdcost"
        Me.Stdcost.Visible = True
        Me.Stdcost.VisibleIndex = 6
        Me.Stdcost.Width = 100
        '
        'Costtype
        '
        Me.Costtype.Caption = "วิธีคิดทุน"
        Me.Costtype.FieldName = "Costtype"
        Me.Costtype.Name = "Costtype"
        Me.Costtype.Visible = True
        Me.Costtype.VisibleIndex = 7
        Me.Costtype.Width = 80
        '
        'ProgressBarStock
        '
        Me.ProgressBarStock.Location = New System.Drawing.Point(16, 503)
        Me.ProgressBarStock.Name = "ProgressBarStock"
        Me.ProgressBarStock.Size = New System.Drawing.Size(963, 13)
        Me.ProgressBarStock.TabIndex = 9
        '
        'LbBegintop
        '
        Me.LbBegintop.AutoSize = True
        Me.LbBegintop.Location = New System.Drawing.Point(15, 16)
        Me.LbBegintop.Name = "LbBegintop"
        Me.LbBegintop.Size = New System.Drawing.Size(60, 13)
        Me.LbBegintop.TabIndex = 0
        Me.LbBegintop.Text = "จากวันที่"
        '
        'TxtBegintop
        '
        Me.TxtBegintop.EditValue = New Date(2007, 3, 26, 0, 0, 0, 0)
        Me.TxtBegintop.Location = New System.Drawing.Point(90, 13)
        Me.TxtBegintop.Name = "TxtBegintop"
        Me.TxtBegintop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBegintop.Size = New System.Drawing.Size(120, 20)
        Me.TxtBegintop.TabIndex = 1
        '
        'LbEndtop
        '
        Me.LbEndtop.AutoSize = True
        Me.LbEndtop.Location = New System.Drawing.Point(220, 16)
        Me.LbEndtop.Name = "LbEndtop"
        Me.LbEndtop.Size = New System.Drawing.Size(60, 13)
        Me.LbEndtop.TabIndex = 2
        Me.LbEndtop.Text = "ถึงวันที่"
        '
        'TxtEndtop
        '
        Me.TxtEndtop.EditValue = New Date(2007, 3, 26, 0, 0, 0, 0)
        Me.TxtEndtop.Location = New System.Drawing.Point(290, 13)
        Me.TxtEndtop.Name = "TxtEndtop"
        Me.TxtEndtop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndtop.Size = New System.Drawing.Size(120, 20)
        Me.TxtEndtop.TabIndex = 3
        '
        'LbTopcondition
        '
        Me.LbTopcondition.AutoSize = True
        Me.LbTopcondition.Location = New System.Drawing.Point(420, 16)
        Me.LbTopcondition.Name = "LbTopcondition"
        Me.LbTopcondition.Size = New System.Drawing.Size(60, 13)
        Me.LbTopcondition.TabIndex = 4
        Me.LbTopcondition.Text = "เงื่อนไข"
        '
        'ComboTop
        '
        Me.ComboTop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTop.FormattingEnabled = True
        Me.ComboTop.Items.AddRange(New Object() {"1 = จำนวนที่ขาย", "2 = มูลค่าการขาย"})
        Me.ComboTop.Location = New System.Drawing.Point(490, 13)
        Me.ComboTop.Name = "ComboTop"
        Me.ComboTop.Size = New System.Drawing.Size(130, 21)
        Me.ComboTop.TabIndex = 5
        '
        'LbTopquan
        '
        Me.LbTopquan.AutoSize = True
        Me.LbTopquan.Location = New System.Drawing.Point(630, 16)
        Me.LbTopquan.Name = "LbTopquan"
        Me.LbTopquan.Size = New System.Drawing.Size(60, 13)
        Me.LbTopquan.TabIndex = 6
        Me.LbTopquan.Text = "จำนวนอันดับ"
        '
        'TxtTop
        '
        Me.TxtTop.Location = New System.Drawing.Point(700, 13)
        Me.TxtTop.Name = "TxtTop"
        Me.TxtTop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTop.Size = New System.Drawing.Size(80, 20)
        Me.TxtTop.TabIndex = 7
        '
        'LbTopsale
        '
        Me.LbTopsale.AutoSize = True
        Me.LbTopsale.Location = New System.Drawing.Point(790, 16)
        Me.LbTopsale.Name = "LbTopsale"
        Me.LbTopsale.Size = New System.Drawing.Size(60, 13)
        Me.LbTopsale.TabIndex = 8
        Me.LbTopsale.Text = "สินค้าขายดี"
        '
        'BtnGenTopsale
        '
        Me.BtnGenTopsale.Location = New System.Drawing.Point(896, 13)
        Me.BtnGenTopsale.Name = "BtnGenTopsale"
        Me.BtnGenTopsale.Size = New System.Drawing.Size(40, 23)
        Me.BtnGenTopsale.TabIndex = 9
        Me.BtnGenTopsale.Text = "แสดง"
        Me.BtnGenTopsale.UseVisualStyleBackColor = True
        '
        'BtnPrintTopsale
        '
        Me.BtnPrintTopsale.Location = New System.Drawing.Point(941, 13)
        Me.BtnPrintTopsale.Name = "BtnPrintTopsale"
        Me.BtnPrintTopsale.Size = New System.Drawing.Size(40, 23)
        Me.BtnPrintTopsale.TabIndex = 10
        Me.BtnPrintTopsale.Text = "พิมพ์"
        Me.BtnPrintTopsale.UseVisualStyleBackColor = True
        '
        'GridControlTop
        '
        Me.GridControlTop.MainView = Me.GridViewTop
        Me.GridControlTop.Location = New System.Drawing.Point(16, 46)
        Me.GridControlTop.Name = "GridControlTop"
        Me.GridControlTop.Size = New System.Drawing.Size(963, 464)
        Me.GridControlTop.TabIndex = 11
        Me.GridControlTop.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTop, Me.GridView6})
        '
        'GridViewTop
        '
        Me.GridViewTop.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23})
        Me.GridViewTop.GridControl = Me.GridControlTop
        Me.GridViewTop.Name = "GridViewTop"
        Me.GridViewTop.OptionsBehavior.Editable = False
        Me.GridViewTop.OptionsView.ShowGroupPanel = False
        '
        'GridView6
        '
        Me.GridView6.GridControl = Me.GridControlTop
        Me.GridView6.Name = "GridView6"
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "รหัสสินค้า"
        Me.GridColumn20.FieldName = "Stcode"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 0
        Me.GridColumn20.Width = 120
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "รายละเอียด"
        Me.GridColumn21.FieldName = "Stdes"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 1
        Me.GridColumn21.Width = 350
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "จำนวน"
        Me.GridColumn22.FieldName = "SumQuan"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 2
        Me.GridColumn22.Width = 120
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "มูลค่า"
        Me.GridColumn23.FieldName = "SumAmount"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 3
        Me.GridColumn23.Width = 150
        '
        'LbStcheck
        '
        Me.LbStcheck.AutoSize = True
        Me.LbStcheck.Location = New System.Drawing.Point(15, 16)
        Me.LbStcheck.Name = "LbStcheck"
        Me.LbStcheck.Size = New System.Drawing.Size(60, 13)
        Me.LbStcheck.TabIndex = 0
        Me.LbStcheck.Text = "ตรวจสอบ"
        '
        'ComboType
        '
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.FormattingEnabled = True
        Me.ComboType.Items.AddRange(New Object() {"1 = ต่ำกว่าจุดต่ำสุด", "2 = สูงกว่าจุดสูงสุด"})
        Me.ComboType.Location = New System.Drawing.Point(90, 13)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(160, 21)
        Me.ComboType.TabIndex = 1
        '
        'LbStgroupcode
        '
        Me.LbStgroupcode.AutoSize = True
        Me.LbStgroupcode.Location = New System.Drawing.Point(260, 16)
        Me.LbStgroupcode.Name = "LbStgroupcode"
        Me.LbStgroupcode.Size = New System.Drawing.Size(60, 13)
        Me.LbStgroupcode.TabIndex = 2
        Me.LbStgroupcode.Text = "กลุ่มสินค้า"
        '
        'ComboStgroupcode
        '
        Me.ComboStgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStgroupcode.FormattingEnabled = True
        Me.ComboStgroupcode.Items.AddRange(New Object() {"ALL"})
        Me.ComboStgroupcode.Location = New System.Drawing.Point(330, 13)
        Me.ComboStgroupcode.Name = "ComboStgroupcode"
        Me.ComboStgroupcode.Size = New System.Drawing.Size(180, 21)
        Me.ComboStgroupcode.TabIndex = 3
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Location = New System.Drawing.Point(515, 12)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(30, 22)
        Me.BtnRefresh.TabIndex = 4
        Me.BtnRefresh.Text = "R"
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'LbStcodebegin
        '
        Me.LbStcodebegin.AutoSize = True
        Me.LbStcodebegin.Location = New System.Drawing.Point(15, 46)
        Me.LbStcodebegin.Name = "LbStcodebegin"
        Me.LbStcodebegin.Size = New System.Drawing.Size(60, 13)
        Me.LbStcodebegin.TabIndex = 5
        Me.LbStcodebegin.Text = "จากรหัสสินค้า"
        '
        'TxtMultibegin
        '
        Me.TxtMultibegin.Location = New System.Drawing.Point(90, 43)
        Me.TxtMultibegin.Name = "TxtMultibegin"
        Me.TxtMultibegin.Size = New System.Drawing.Size(120, 20)
        Me.TxtMultibegin.TabIndex = 6
        '
        'BtnSeekBegin
        '
        Me.BtnSeekBegin.Location = New System.Drawing.Point(215, 42)
        Me.BtnSeekBegin.Name = "BtnSeekBegin"
        Me.BtnSeekBegin.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekBegin.TabIndex = 7
        Me.BtnSeekBegin.Text = "..."
        Me.BtnSeekBegin.UseVisualStyleBackColor = True
        '
        'LbStcodeend
        '
        Me.LbStcodeend.AutoSize = True
        Me.LbStcodeend.Location = New System.Drawing.Point(260, 46)
        Me.LbStcodeend.Name = "LbStcodeend"
        Me.LbStcodeend.Size = New System.Drawing.Size(60, 13)
        Me.LbStcodeend.TabIndex = 8
        Me.LbStcodeend.Text = "ถึงรหัสสินค้า"
        '
        'TxtMultiend
        '
        Me.TxtMultiend.Location = New System.Drawing.Point(330, 43)
        Me.TxtMultiend.Name = "TxtMultiend"
        Me.TxtMultiend.Size = New System.Drawing.Size(120, 20)
        Me.TxtMultiend.TabIndex = 9
        '
        'BtnSeekEnd
        '
        Me.BtnSeekEnd.Location = New System.Drawing.Point(455, 42)
        Me.BtnSeekEnd.Name = "BtnSeekEnd"
        Me.BtnSeekEnd.Size = New System.Drawing.Size(30, 22)
        Me.BtnSeekEnd.TabIndex = 10
        Me.BtnSeekEnd.Text = "..."
        Me.BtnSeekEnd.UseVisualStyleBackColor = True
        '
        'BtnCalclowstock
        '
        Me.BtnCalclowstock.Location = New System.Drawing.Point(851, 13)
        Me.BtnCalclowstock.Name = "BtnCalclowstock"
        Me.BtnCalclowstock.Size = New System.Drawing.Size(40, 23)
        Me.BtnCalclowstock.TabIndex = 11
        Me.BtnCalclowstock.Text = "คำนวณ"
        Me.BtnCalclowstock.UseVisualStyleBackColor = True
        '
        'BtnLow
        '
        Me.BtnLow.Location = New System.Drawing.Point(896, 13)
        Me.BtnLow.Name = "BtnLow"
        Me.BtnLow.Size = New System.Drawing.Size(40, 23)
        Me.BtnLow.TabIndex = 12
        Me.BtnLow.Text = "แสดง"
        Me.BtnLow.UseVisualStyleBackColor = True
        '
        'GridControlStlowhigh
        '
        Me.GridControlStlowhigh.MainView = Me.GridViewStlowhigh
        Me.GridControlStlowhigh.Location = New System.Drawing.Point(13, 76)
        Me.GridControlStlowhigh.Name = "GridControlStlowhigh"
        Me.GridControlStlowhigh.Size = New System.Drawing.Size(966, 420)
        Me.GridControlStlowhigh.TabIndex = 13
        Me.GridControlStlowhigh.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewStlowhigh, Me.GridView7})
        '
        'GridViewStlowhigh
        '
        Me.GridViewStlowhigh.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stcodelow, Me.Stdeslow, Me.Minquan, Me.Maxquan, Me.Stremains, Me.Instocks, Me.Outstocks, Me.Remainquanlow, Me.Costlow, Me.Sumcost})
        Me.GridViewStlowhigh.GridControl = Me.GridControlStlowhigh
        Me.GridViewStlowhigh.Name = "GridViewStlowhigh"
        Me.GridViewStlowhigh.OptionsBehavior.Editable = False
        Me.GridViewStlowhigh.OptionsView.ShowGroupPanel = False
        '
        'GridView7
        '
        Me.GridView7.GridControl = Me.GridControlStlowhigh
        Me.GridView7.Name = "GridView7"
        '
        'Stcodelow
        '
        Me.Stcodelow.Caption = "รหัสสินค้า"
        Me.Stcodelow.FieldName = "Stcode"
        Me.Stcodelow.Name = "Stcodelow"
        Me.Stcodelow.Visible = True
        Me.Stcodelow.VisibleIndex = 0
        Me.Stcodelow.Width = 100
        '
        'Stdeslow
        '
        Me.Stdeslow.Caption = "รายละเอียด"
        Me.Stdeslow.FieldName = "Stdes"
        Me.Stdeslow.Name = "Stdeslow"
        Me.Stdeslow.Visible = True
        Me.Stdeslow.VisibleIndex = 1
        Me.Stdeslow.Width = 250
        '
        'Minquan
        '
        Me.Minquan.Caption = "ต่ำสุด"
        Me.Minquan.FieldName = "Minquan"
        Me.Minquan.Name = "Minquan"
        Me.Minquan.Visible = True
        Me.Minquan.VisibleIndex = 2
        Me.Minquan.Width = 80
        '
        'Maxquan
        '
        Me.Maxquan.Caption = "สูงสุด"
        Me.Maxquan.FieldName = "Maxquan"
        Me.Maxquan.Name = "Maxquan"
        Me.Maxquan.Visible = True
        Me.Maxquan.VisibleIndex = 3
        Me.Maxquan.Width = 80
        '
        'Stremains
        '
        Me.Stremains.Caption = "ยกมา"
        Me.Stremains.FieldName = "Stremains"
        Me.Stremains.Name = "Stremains"
        Me.Stremains.Visible = True
        Me.Stremains.VisibleIndex = 4
        Me.Stremains.Width = 80
        '
        'Instocks
        '
        Me.Instocks.Caption = "รับ"
        Me.Instocks.FieldName = "Instocks"
        Me.Instocks.Name = "Instocks"
        Me.Instocks.Visible = True
        Me.Instocks.VisibleIndex = 5
        Me.Instocks.Width = 80
        '
        'Outstocks
        '
        Me.Outstocks.Caption = "จ่าย"
        Me.Outstocks.FieldName = "Outstocks"
        Me.Outstocks.Name = "Outstocks"
        Me.Outstocks.Visible = True
        Me.Outstocks.VisibleIndex = 6
        Me.Outstocks.Width = 80
        '
        'Remainquanlow
        '
        Me.Remainquanlow.Caption = "คงเหลือ"
        Me.Remainquanlow.FieldName = "Remainquan"
        Me.Remainquanlow.Name = "Remainquanlow"
        Me.Remainquanlow.Visible = True
        Me.Remainquanlow.VisibleIndex = 7
        Me.Remainquanlow.Width = 80
        '
        'Costlow
        '
        Me.Costlow.Caption = "ทุน/หน่วย"
        Me.Costlow.FieldName = "Cost"
        Me.Costlow.Name = "Costlow"
        Me.Costlow.Visible = True
        Me.Costlow.VisibleIndex = 8
        Me.Costlow.Width = 80
        '
        'Sumcost
        '
        Me.Sumcost.Caption = "มูลค่า"
        Me.Sumcost.FieldName = "Sumcost"
        Me.Sumcost.Name = "Sumcost"
        Me.Sumcost.Visible = True
        Me.Sumcost.VisibleIndex = 9
        Me.Sumcost.Width = 100
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(13, 503)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(966, 13)
        Me.ProgressBar.TabIndex = 14
        '
        'LbYearprofit
        '
        Me.LbYearprofit.AutoSize = True
        Me.LbYearprofit.Location = New System.Drawing.Point(15, 16)
        Me.LbYearprofit.Name = "LbYearprofit"
        Me.LbYearprofit.Size = New System.Drawing.Size(20, 13)
        Me.LbYearprofit.TabIndex = 0
        Me.LbYearprofit.Text = "ปี"
        '
        'TxtYearprofit
        '
        Me.TxtYearprofit.Location = New System.Drawing.Point(90, 13)
        Me.TxtYearprofit.Name = "TxtYearprofit"
        Me.TxtYearprofit.Size = New System.Drawing.Size(167, 20)
        Me.TxtYearprofit.TabIndex = 1
        '
        'BtnGenprofit
        '
        Me.BtnGenprofit.Location = New System.Drawing.Point(265, 13)
        Me.BtnGenprofit.Name = "BtnGenprofit"
        Me.BtnGenprofit.Size = New System.Drawing.Size(40, 23)
        Me.BtnGenprofit.TabIndex = 2
        Me.BtnGenprofit.Text = "แสดง"
        Me.BtnGenprofit.UseVisualStyleBackColor = True
        '
        'BtnPrintprofit
        '
        Me.BtnPrintprofit.Location = New System.Drawing.Point(309, 13)
        Me.BtnPrintprofit.Name = "BtnPrintprofit"
        Me.BtnPrintprofit.Size = New System.Drawing.Size(40, 23)
        Me.BtnPrintprofit.TabIndex = 3
        Me.BtnPrintprofit.Text = "พิมพ์"
        Me.BtnPrintprofit.UseVisualStyleBackColor = True
        '
        'ChartProfit
        '
        Me.ChartProfit.Location = New System.Drawing.Point(15, 46)
        Me.ChartProfit.Name = "ChartProfit"
        Me.ChartProfit.Legend.Visible = False
        SeriesProfit1.Name = "Profit"
        Me.ChartProfit.SeriesSerializable = New DevExpress.XtraCharts.Series() {SeriesProfit1}
        Me.ChartProfit.Size = New System.Drawing.Size(604, 438)
        Me.ChartProfit.TabIndex = 4
        '
        'LbProfit
        '
        Me.LbProfit.AutoSize = True
        Me.LbProfit.Location = New System.Drawing.Point(262, 493)
        Me.LbProfit.Name = "LbProfit"
        Me.LbProfit.Size = New System.Drawing.Size(80, 13)
        Me.LbProfit.TabIndex = 5
        Me.LbProfit.Text = "กำไรขาดทุน"
        '
        'GridControlProfit
        '
        Me.GridControlProfit.MainView = Me.GridViewProfit
        Me.GridControlProfit.Location = New System.Drawing.Point(640, 47)
        Me.GridControlProfit.Name = "GridControlProfit"
        Me.GridControlProfit.Size = New System.Drawing.Size(338, 368)
        Me.GridControlProfit.TabIndex = 6
        Me.GridControlProfit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewProfit, Me.GridView1})
        '
        'GridViewProfit
        '
        Me.GridViewProfit.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Months, Me.Totalall, Me.GridColumn11, Me.GridColumn12})
        Me.GridViewProfit.GridControl = Me.GridControlProfit
        Me.GridViewProfit.Name = "GridViewProfit"
        Me.GridViewProfit.OptionsBehavior.Editable = False
        Me.GridViewProfit.OptionsView.ShowGroupPanel = False
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControlProfit
        Me.GridView1.Name = "GridView1"
        '
        'Months
        '
        Me.Months.Caption = "เดือน"
        Me.Months.FieldName = "Months"
        Me.Months.Name = "Months"
        Me.Months.Visible = True
        Me.Months.VisibleIndex = 0
        Me.Months.Width = 60
        '
        'Totalall
        '
        Me.Totalall.Caption = "ยอดขาย"
        Me.Totalall.FieldName = "Totalall"
        Me.Totalall.Name = "Totalall"
        Me.Totalall.Visible = True
        Me.Totalall.VisibleIndex = 1
        Me.Totalall.Width = 90
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "ต้นทุน"
        Me.GridColumn11.FieldName = "Totalcost"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 2
        Me.GridColumn11.Width = 90
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "กำไร"
        Me.GridColumn12.FieldName = "Profits"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 3
        Me.GridColumn12.Width = 90
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LbTotalall)
        Me.GroupBox3.Controls.Add(Me.LbTotalcost)
        Me.GroupBox3.Controls.Add(Me.LbTotalprofit)
        Me.GroupBox3.Location = New System.Drawing.Point(640, 421)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(338, 90)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        '
        'LbTotalall
        '
        Me.LbTotalall.AutoSize = True
        Me.LbTotalall.Location = New System.Drawing.Point(10, 18)
        Me.LbTotalall.Name = "LbTotalall"
        Me.LbTotalall.Size = New System.Drawing.Size(200, 13)
        Me.LbTotalall.TabIndex = 0
        Me.LbTotalall.Text = "ยอดขาย"
        '
        'LbTotalcost
        '
        Me.LbTotalcost.AutoSize = True
        Me.LbTotalcost.Location = New System.Drawing.Point(10, 40)
        Me.LbTotalcost.Name = "LbTotalcost"
        Me.LbTotalcost.Size = New System.Drawing.Size(200, 13)
        Me.LbTotalcost.TabIndex = 1
        Me.LbTotalcost.Text = "ต้นทุน"
        '
        'LbTotalprofit
        '
        Me.LbTotalprofit.AutoSize = True
        Me.LbTotalprofit.Location = New System.Drawing.Point(10, 62)
        Me.LbTotalprofit.Name = "LbTotalprofit"
        Me.LbTotalprofit.Size = New System.Drawing.Size(200, 13)
        Me.LbTotalprofit.TabIndex = 2
        Me.LbTotalprofit.Text = "กำไร"
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Location = New System.Drawing.Point(15, 16)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(60, 13)
        Me.LbArcode.TabIndex = 0
        Me.LbArcode.Text = "รหัสลูกค้า"
        '
        'TxtArcode
        '
        Me.TxtArcode.Location = New System.Drawing.Point(90, 13)
        Me.TxtArcode.Name = "TxtArcode"
        Me.TxtArcode.Size = New System.Drawing.Size(120, 20)
        Me.TxtArcode.TabIndex = 1
        '
        'BtnArcode
        '
        Me.BtnArcode.Location = New System.Drawing.Point(215, 12)
        Me.BtnArcode.Name = "BtnArcode"
        Me.BtnArcode.Size = New System.Drawing.Size(30, 22)
        Me.BtnArcode.TabIndex = 2
        Me.BtnArcode.Text = "..."
        Me.BtnArcode.UseVisualStyleBackColor = True
        '
        'LbYearar
        '
        Me.LbYearar.AutoSize = True
        Me.LbYearar.Location = New System.Drawing.Point(260, 16)
        Me.LbYearar.Name = "LbYearar"
        Me.LbYearar.Size = New System.Drawing.Size(20, 13)
        Me.LbYearar.TabIndex = 3
        Me.LbYearar.Text = "ปี"
        '
        'TxtYearar
        '
        Me.TxtYearar.Location = New System.Drawing.Point(290, 13)
        Me.TxtYearar.Name = "TxtYearar"
        Me.TxtYearar.Size = New System.Drawing.Size(80, 20)
        Me.TxtYearar.TabIndex = 4
        '
        'BtnYearar
        '
        Me.BtnYearar.Location = New System.Drawing.Point(375, 12)
        Me.BtnYearar.Name = "BtnYearar"
        Me.BtnYearar.Size = New System.Drawing.Size(40, 23)
        Me.BtnYearar.TabIndex = 5
        Me.BtnYearar.Text = "แสดง"
        Me.BtnYearar.UseVisualStyleBackColor = True
        '
        'BtnCapar
        '
        Me.BtnCapar.Location = New System.Drawing.Point(420, 12)
        Me.BtnCapar.Name = "BtnCapar"
        Me.BtnCapar.Size = New System.Drawing.Size(40, 23)
        Me.BtnCapar.TabIndex = 6
        Me.BtnCapar.Text = "พิมพ์"
        Me.BtnCapar.UseVisualStyleBackColor = True
        '
        'LbArname
        '
        Me.LbArname.AutoSize = True
        Me.LbArname.Location = New System.Drawing.Point(15, 46)
        Me.LbArname.Name = "LbArname"
        Me.LbArname.Size = New System.Drawing.Size(60, 13)
        Me.LbArname.TabIndex = 7
        Me.LbArname.Text = "ชื่อลูกค้า"
        '
        'TxtArname
        '
        Me.TxtArname.AutoSize = True
        Me.TxtArname.Location = New System.Drawing.Point(90, 46)
        Me.TxtArname.Name = "TxtArname"
        Me.TxtArname.Size = New System.Drawing.Size(400, 13)
        Me.TxtArname.TabIndex = 8
        '
        'LbAraddr
        '
        Me.LbAraddr.AutoSize = True
        Me.LbAraddr.Location = New System.Drawing.Point(15, 66)
        Me.LbAraddr.Name = "LbAraddr"
        Me.LbAraddr.Size = New System.Drawing.Size(60, 13)
        Me.LbAraddr.TabIndex = 9
        Me.LbAraddr.Text = "ที่อยู่"
        '
        'TxtAraddr1
        '
        Me.TxtAraddr1.AutoSize = True
        Me.TxtAraddr1.Location = New System.Drawing.Point(90, 66)
        Me.TxtAraddr1.Name = "TxtAraddr1"
        Me.TxtAraddr1.Size = New System.Drawing.Size(400, 13)
        Me.TxtAraddr1.TabIndex = 10
        '
        'LbArtel
        '
        Me.LbArtel.AutoSize = True
        Me.LbArtel.Location = New System.Drawing.Point(15, 86)
        Me.LbArtel.Name = "LbArtel"
        Me.LbArtel.Size = New System.Drawing.Size(60, 13)
        Me.LbArtel.TabIndex = 11
        Me.LbArtel.Text = "โทรศัพท์"
        '
        'TxtArtel
        '
        Me.TxtArtel.AutoSize = True
        Me.TxtArtel.Location = New System.Drawing.Point(90, 86)
        Me.TxtArtel.Name = "TxtArtel"
        Me.TxtArtel.Size = New System.Drawing.Size(400, 13)
        Me.TxtArtel.TabIndex = 12
        '
        'LbLastdate
        '
        Me.LbLastdate.AutoSize = True
        Me.LbLastdate.Location = New System.Drawing.Point(15, 106)
        Me.LbLastdate.Name = "LbLastdate"
        Me.LbLastdate.Size = New System.Drawing.Size(60, 13)
        Me.LbLastdate.TabIndex = 13
        Me.LbLastdate.Text = "ซื้อล่าสุด"
        '
        'TxtLastdate
        '
        Me.TxtLastdate.AutoSize = True
        Me.TxtLastdate.Location = New System.Drawing.Point(90, 106)
        Me.TxtLastdate.Name = "TxtLastdate"
        Me.TxtLastdate.Size = New System.Drawing.Size(150, 13)
        Me.TxtLastdate.TabIndex = 14
        '
        'LbLastdoc
        '
        Me.LbLastdoc.AutoSize = True
        Me.LbLastdoc.Location = New System.Drawing.Point(260, 106)
        Me.LbLastdoc.Name = "LbLastdoc"
        Me.LbLastdoc.Size = New System.Drawing.Size(60, 13)
        Me.LbLastdoc.TabIndex = 15
        Me.LbLastdoc.Text = "เลขที่"
        '
        'TxtLastdoc
        '
        Me.TxtLastdoc.AutoSize = True
        Me.TxtLastdoc.Location = New System.Drawing.Point(330, 106)
        Me.TxtLastdoc.Name = "TxtLastdoc"
        Me.TxtLastdoc.Size = New System.Drawing.Size(150, 13)
        Me.TxtLastdoc.TabIndex = 16
        '
        'LbLaststcode
        '
        Me.LbLaststcode.AutoSize = True
        Me.LbLaststcode.Location = New System.Drawing.Point(15, 126)
        Me.LbLaststcode.Name = "LbLaststcode"
        Me.LbLaststcode.Size = New System.Drawing.Size(60, 13)
        Me.LbLaststcode.TabIndex = 17
        Me.LbLaststcode.Text = "สินค้าล่าสุด"
        '
        'TxtLaststcode
        '
        Me.TxtLaststcode.AutoSize = True
        Me.TxtLaststcode.Location = New System.Drawing.Point(90, 126)
        Me.TxtLaststcode.Name = "TxtLaststcode"
        Me.TxtLaststcode.Size = New System.Drawing.Size(400, 13)
        Me.TxtLaststcode.TabIndex = 18
        '
        'LbCalcdate
        '
        Me.LbCalcdate.AutoSize = True
        Me.LbCalcdate.Location = New System.Drawing.Point(15, 146)
        Me.LbCalcdate.Name = "LbCalcdate"
        Me.LbCalcdate.Size = New System.Drawing.Size(60, 13)
        Me.LbCalcdate.TabIndex = 19
        Me.LbCalcdate.Text = "คำนวณ ณ"
        '
        'TxtCalcdate
        '
        Me.TxtCalcdate.AutoSize = True
        Me.TxtCalcdate.Location = New System.Drawing.Point(90, 146)
        Me.TxtCalcdate.Name = "TxtCalcdate"
        Me.TxtCalcdate.Size = New System.Drawing.Size(150, 13)
        Me.TxtCalcdate.TabIndex = 20
        '
        'TxtTotalallar
        '
        Me.TxtTotalallar.AutoSize = True
        Me.TxtTotalallar.Location = New System.Drawing.Point(529, 66)
        Me.TxtTotalallar.Name = "TxtTotalallar"
        Me.TxtTotalallar.Size = New System.Drawing.Size(200, 13)
        Me.TxtTotalallar.TabIndex = 21
        '
        'TxtTotalcostar
        '
        Me.TxtTotalcostar.AutoSize = True
        Me.TxtTotalcostar.Location = New System.Drawing.Point(529, 86)
        Me.TxtTotalcostar.Name = "TxtTotalcostar"
        Me.TxtTotalcostar.Size = New System.Drawing.Size(200, 13)
        Me.TxtTotalcostar.TabIndex = 22
        '
        'TxtTotalprofitar
        '
        Me.TxtTotalprofitar.AutoSize = True
        Me.TxtTotalprofitar.Location = New System.Drawing.Point(529, 106)
        Me.TxtTotalprofitar.Name = "TxtTotalprofitar"
        Me.TxtTotalprofitar.Size = New System.Drawing.Size(200, 13)
        Me.TxtTotalprofitar.TabIndex = 23
        '
        'GridControlAr
        '
        Me.GridControlAr.MainView = Me.GridViewAr
        Me.GridControlAr.Location = New System.Drawing.Point(13, 164)
        Me.GridControlAr.Name = "GridControlAr"
        Me.GridControlAr.Size = New System.Drawing.Size(493, 347)
        Me.GridControlAr.TabIndex = 24
        Me.GridControlAr.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAr, Me.GridView3})
        '
        'GridViewAr
        '
        Me.GridViewAr.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.StcodeAr, Me.StdesAr, Me.SunquanAr, Me.SumamountAr})
        Me.GridViewAr.GridControl = Me.GridControlAr
        Me.GridViewAr.Name = "GridViewAr"
        Me.GridViewAr.OptionsBehavior.Editable = False
        Me.GridViewAr.OptionsView.ShowGroupPanel = False
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GridControlAr
        Me.GridView3.Name = "GridView3"
        '
        'StcodeAr
        '
        Me.StcodeAr.Caption = "รหัสสินค้า"
        Me.StcodeAr.FieldName = "Stcode"
        Me.StcodeAr.Name = "StcodeAr"
        Me.StcodeAr.Visible = True
        Me.StcodeAr.VisibleIndex = 0
        Me.StcodeAr.Width = 100
        '
        'StdesAr
        '
        Me.StdesAr.Caption = "รายละเอียด"
        Me.StdesAr.FieldName = "Stdes"
        Me.StdesAr.Name = "StdesAr"
        Me.StdesAr.Visible = True
        Me.StdesAr.VisibleIndex = 1
        Me.StdesAr.Width = 200
        '
        'SunquanAr
        '
        Me.SunquanAr.Caption = "จำนวน"
        Me.SunquanAr.FieldName = "SumQuan"
        Me.SunquanAr.Name = "SunquanAr"
        Me.SunquanAr.Visible = True
        Me.SunquanAr.VisibleIndex = 2
        Me.SunquanAr.Width = 80
        '
        'SumamountAr
        '
        Me.SumamountAr.Caption = "มูลค่า"
        Me.SumamountAr.FieldName = "SumAmount"
        Me.SumamountAr.Name = "SumamountAr"
        Me.SumamountAr.Visible = True
        Me.SumamountAr.VisibleIndex = 3
        Me.SumamountAr.Width = 100
        '
        'GridControlArmonth
        '
        Me.GridControlArmonth.MainView = Me.GridViewArmonth
        Me.GridControlArmonth.Location = New System.Drawing.Point(529, 164)
        Me.GridControlArmonth.Name = "GridControlArmonth"
        Me.GridControlArmonth.Size = New System.Drawing.Size(447, 347)
        Me.GridControlArmonth.TabIndex = 25
        Me.GridControlArmonth.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewArmonth, Me.GridView4})
        '
        'GridViewArmonth
        '
        Me.GridViewArmonth.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.MonthsAr, Me.TotalAr, Me.TotalcostAr, Me.ParofitAr})
        Me.GridViewArmonth.GridControl = Me.GridControlArmonth
        Me.GridViewArmonth.Name = "GridViewArmonth"
        Me.GridViewArmonth.OptionsBehavior.Editable = False
        Me.GridViewArmonth.OptionsView.ShowGroupPanel = False
        '
        'GridView4
        '
        Me.GridView4.GridControl = Me.GridControlArmonth
        Me.GridView4.Name = "GridView4"
        '
        'MonthsAr
        '
        Me.MonthsAr.Caption = "เดือน"
        Me.MonthsAr.FieldName = "Months"
        Me.MonthsAr.Name = "MonthsAr"
        Me.MonthsAr.Visible = True
        Me.MonthsAr.VisibleIndex = 0
        Me.MonthsAr.Width = 60
        '
        'TotalAr
        '
        Me.TotalAr.Caption = "ยอดขาย"
        Me.TotalAr.FieldName = "Totalall"
        Me.TotalAr.Name = "TotalAr"
        Me.TotalAr.Visible = True
        Me.TotalAr.VisibleIndex = 1
        Me.TotalAr.Width = 120
        '
        'TotalcostAr
        '
        Me.TotalcostAr.Caption = "ต้นทุน"
        Me.TotalcostAr.FieldName = "Totalcost"
        Me.TotalcostAr.Name = "TotalcostAr"
        Me.TotalcostAr.Visible = True
        Me.TotalcostAr.VisibleIndex = 2
        Me.TotalcostAr.Width = 120
        '
        'ParofitAr
        '
        Me.ParofitAr.Caption = "กำไร"
        Me.ParofitAr.FieldName = "Profits"
        Me.ParofitAr.Name = "ParofitAr"
        Me.ParofitAr.Visible = True
        Me.ParofitAr.VisibleIndex = 3
        Me.ParofitAr.Width = 120
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'RepositoryItemCalcEdit2
        '
        Me.RepositoryItemCalcEdit2.AutoHeight = False
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        '
        'RpCalc2
        '
        Me.RpCalc2.AutoHeight = False
        Me.RpCalc2.Name = "RpCalc2"
        '
        'RpCalc
        '
        Me.RpCalc.AutoHeight = False
        Me.RpCalc.Name = "RpCalc"
        '
        'RpOutstock
        '
        Me.RpOutstock.AutoHeight = False
        Me.RpOutstock.Name = "RpOutstock"
        '
        'RpOutcost
        '
        Me.RpOutcost.AutoHeight = False
        Me.RpOutcost.Name = "RpOutcost"
        '
        'RpOutsumcost
        '
        Me.RpOutsumcost.AutoHeight = False
        Me.RpOutsumcost.Name = "RpOutsumcost"
        '
        'RepositoryItemTextEdit4
        '
        Me.RepositoryItemTextEdit4.AutoHeight = False
        Me.RepositoryItemTextEdit4.Name = "RepositoryItemTextEdit4"
        '
        'RepositoryItemTextEdit3
        '
        Me.RepositoryItemTextEdit3.AutoHeight = False
        Me.RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        '
        'RepositoryItemTextEdit5
        '
        Me.RepositoryItemTextEdit5.AutoHeight = False
        Me.RepositoryItemTextEdit5.Name = "RepositoryItemTextEdit5"
        '
        'PrintForm
        '
        Me.PrintForm.DocumentName = "document"
        Me.PrintForm.Form = Me
        Me.PrintForm.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm.PrintFileName = Nothing
        '
        'Frm_showanalysis_stocktotal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 577)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "Frm_showanalysis_stocktotal"
        Me.Text = "วิเคราะห์การขาย"
        CType(Me.ChartSaleYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginSaleday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndSaleday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlSaleday, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartSaleDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlStcard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBegintop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndtop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlStlowhigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartProfit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlProfit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlAr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlArmonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SeriesSaleYear1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SeriesSaleDay1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SeriesSaleDay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SeriesProfit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
