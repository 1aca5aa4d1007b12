Partial Class Frm_salelotnumber
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_salelotnumber))
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Lotno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Lotlocation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpLotlocation = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Lotremain = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Lotquan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Lotprice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Lotsumprice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Lotcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Lotsumcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Lotreducemoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpLotreducemoney = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Lotamount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpSN = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.LbChkStcode = New System.Windows.Forms.Label()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbChkMode = New System.Windows.Forms.Label()
        Me.TxtTotallotsumcost = New DevExpress.XtraEditors.CalcEdit()
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.LbPricetype = New System.Windows.Forms.Label()
        Me.TxtTotallotprice = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotallotprice = New System.Windows.Forms.Label()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.TxtTotallotlotreducemoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotallotlotreducemoney = New System.Windows.Forms.Label()
        Me.TxtTotallotamount = New DevExpress.XtraEditors.CalcEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LbBarcode = New System.Windows.Forms.Label()
        Me.TxtLotno = New System.Windows.Forms.TextBox()
        Me.LbRefdoc = New System.Windows.Forms.Label()
        Me.LbSrcdoc = New System.Windows.Forms.Label()
        Me.TxtStdes = New System.Windows.Forms.TextBox()
        Me.LbStdes = New System.Windows.Forms.Label()
        Me.TxtQuan = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtStcode = New System.Windows.Forms.TextBox()
        Me.TxtItem = New DevExpress.XtraEditors.CalcEdit()
        Me.LbChkQuan = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpLotlocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpLotreducemoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtTotallotsumcost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotallotprice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotallotlotreducemoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotallotamount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtQuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtItem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(11, 63)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpSN, Me.RpLotlocation, Me.RepositoryItemDateEdit1, Me.RpLotreducemoney, Me.RepositoryItemCalcEdit1, Me.RepositoryItemTextEdit1, Me.RepositoryItemCalcEdit2, Me.RepositoryItemCalcEdit3, Me.RepositoryItemTextEdit2, Me.RepositoryItemCalcEdit4, Me.RepositoryItemCalcEdit5})
        Me.GridControl.Size = New System.Drawing.Size(728, 213)
        Me.GridControl.TabIndex = 4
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Lotno, Me.Lotlocation, Me.Lotremain, Me.Lotquan, Me.Lotprice, Me.Lotsumprice, Me.Lotcost, Me.Lotsumcost, Me.Lotreducemoney, Me.Lotamount})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.EnableAppearanceOddRow = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.PaintStyleName = "Office2003"
        '
        'Item
        '
        Me.Item.Caption = "No."
        Me.Item.FieldName = "Item"
        Me.Item.Name = "Item"
        '
        'Lotno
        '
        Me.Lotno.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Lotno.Caption = "Lot Number"
        Me.Lotno.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.Lotno.FieldName = "Lotno"
        Me.Lotno.Name = "Lotno"
        Me.Lotno.OptionsColumn.AllowEdit = False
        Me.Lotno.OptionsColumn.AllowFocus = False
        Me.Lotno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Lotno.OptionsFilter.AllowAutoFilter = False
        Me.Lotno.OptionsFilter.AllowFilter = False
        Me.Lotno.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count)})
        Me.Lotno.Visible = True
        Me.Lotno.VisibleIndex = 0
        Me.Lotno.Width = 174
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'Lotlocation
        '
        Me.Lotlocation.Caption = "คลังสินค้า"
        Me.Lotlocation.ColumnEdit = Me.RpLotlocation
        Me.Lotlocation.FieldName = "Lotlocation"
        Me.Lotlocation.Name = "Lotlocation"
        Me.Lotlocation.OptionsColumn.AllowEdit = False
        Me.Lotlocation.OptionsColumn.AllowFocus = False
        Me.Lotlocation.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Lotlocation.OptionsFilter.AllowAutoFilter = False
        Me.Lotlocation.OptionsFilter.AllowFilter = False
        Me.Lotlocation.Visible = True
        Me.Lotlocation.VisibleIndex = 2
        Me.Lotlocation.Width = 78
        '
        'RpLotlocation
        '
        Me.RpLotlocation.AutoHeight = False
        Me.RpLotlocation.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpLotlocation.Name = "RpLotlocation"
        Me.RpLotlocation.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'Lotremain
        '
        Me.Lotremain.Caption = "จน.คงเหลือ"
        Me.Lotremain.ColumnEdit = Me.RepositoryItemCalcEdit4
        Me.Lotremain.DisplayFormat.FormatString = "n2"
        Me.Lotremain.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Lotremain.FieldName = "Lotremain"
        Me.Lotremain.Name = "Lotremain"
        Me.Lotremain.OptionsColumn.AllowEdit = False
        Me.Lotremain.OptionsColumn.AllowFocus = False
        Me.Lotremain.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Lotremain.OptionsFilter.AllowAutoFilter = False
        Me.Lotremain.OptionsFilter.AllowFilter = False
        Me.Lotremain.Visible = True
        Me.Lotremain.VisibleIndex = 1
        Me.Lotremain.Width = 67
        '
        'RepositoryItemCalcEdit4
        '
        Me.RepositoryItemCalcEdit4.AutoHeight = False
        Me.RepositoryItemCalcEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit4.Name = "RepositoryItemCalcEdit4"
        '
        'Lotquan
        '
        Me.Lotquan.Caption = "จำนวน"
        Me.Lotquan.ColumnEdit = Me.RepositoryItemCalcEdit2
        Me.Lotquan.DisplayFormat.FormatString = "n2"
        Me.Lotquan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Lotquan.FieldName = "Lotquan"
        Me.Lotquan.Name = "Lotquan"
        Me.Lotquan.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Lotquan.OptionsFilter.AllowAutoFilter = False
        Me.Lotquan.OptionsFilter.AllowFilter = False
        Me.Lotquan.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum])})
        Me.Lotquan.Visible = True
        Me.Lotquan.VisibleIndex = 3
        Me.Lotquan.Width = 56
        '
        'RepositoryItemCalcEdit2
        '
        Me.RepositoryItemCalcEdit2.AutoHeight = False
        Me.RepositoryItemCalcEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit2.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit2.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit2.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit2.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        '
        'Lotprice
        '
        Me.Lotprice.Caption = "ราคาขาย"
        Me.Lotprice.ColumnEdit = Me.RepositoryItemCalcEdit5
        Me.Lotprice.DisplayFormat.FormatString = "n2"
        Me.Lotprice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Lotprice.FieldName = "Lotprice"
        Me.Lotprice.Name = "Lotprice"
        Me.Lotprice.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum])})
        Me.Lotprice.Visible = True
        Me.Lotprice.VisibleIndex = 4
        Me.Lotprice.Width = 65
        '
        'RepositoryItemCalcEdit5
        '
        Me.RepositoryItemCalcEdit5.AutoHeight = False
        Me.RepositoryItemCalcEdit5.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit5.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit5.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit5.Name = "RepositoryItemCalcEdit5"
        '
        'Lotsumprice
        '
        Me.Lotsumprice.Caption = "Lotsumprice"
        Me.Lotsumprice.FieldName = "Lotsumprice"
        Me.Lotsumprice.Name = "Lotsumprice"
        Me.Lotsumprice.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum])})
        '
        'Lotcost
        '
        Me.Lotcost.Caption = "ราคาทุน/@"
        Me.Lotcost.ColumnEdit = Me.RepositoryItemCalcEdit3
        Me.Lotcost.DisplayFormat.FormatString = "n2"
        Me.Lotcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Lotcost.FieldName = "Lotcost"
        Me.Lotcost.Name = "Lotcost"
        Me.Lotcost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Lotcost.OptionsFilter.AllowAutoFilter = False
        Me.Lotcost.OptionsFilter.AllowFilter = False
        Me.Lotcost.Width = 58
        '
        'RepositoryItemCalcEdit3
        '
        Me.RepositoryItemCalcEdit3.AutoHeight = False
        Me.RepositoryItemCalcEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit3.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit3.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit3.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit3.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit3.Name = "RepositoryItemCalcEdit3"
        '
        'Lotsumcost
        '
        Me.Lotsumcost.Caption = "รวมทุน"
        Me.Lotsumcost.FieldName = "Lotsumcost"
        Me.Lotsumcost.Name = "Lotsumcost"
        Me.Lotsumcost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Lotsumcost.OptionsFilter.AllowAutoFilter = False
        Me.Lotsumcost.OptionsFilter.AllowFilter = False
        Me.Lotsumcost.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum])})
        Me.Lotsumcost.Width = 63
        '
        'Lotreducemoney
        '
        Me.Lotreducemoney.AppearanceCell.Options.UseTextOptions = True
        Me.Lotreducemoney.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Lotreducemoney.Caption = "ส่วนลด"
        Me.Lotreducemoney.ColumnEdit = Me.RpLotreducemoney
        Me.Lotreducemoney.DisplayFormat.FormatString = "n2"
        Me.Lotreducemoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Lotreducemoney.FieldName = "Lotreducemoney"
        Me.Lotreducemoney.Name = "Lotreducemoney"
        Me.Lotreducemoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Lotreducemoney.OptionsFilter.AllowAutoFilter = False
        Me.Lotreducemoney.OptionsFilter.AllowFilter = False
        Me.Lotreducemoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum])})
        Me.Lotreducemoney.Visible = True
        Me.Lotreducemoney.VisibleIndex = 5
        Me.Lotreducemoney.Width = 68
        '
        'RpLotreducemoney
        '
        Me.RpLotreducemoney.AutoHeight = False
        Me.RpLotreducemoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpLotreducemoney.DisplayFormat.FormatString = "n2"
        Me.RpLotreducemoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpLotreducemoney.EditFormat.FormatString = "n2"
        Me.RpLotreducemoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpLotreducemoney.Mask.EditMask = "n2"
        Me.RpLotreducemoney.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RpLotreducemoney.Name = "RpLotreducemoney"
        '
        'Lotamount
        '
        Me.Lotamount.Caption = "รวมเงิน"
        Me.Lotamount.ColumnEdit = Me.RepositoryItemCalcEdit1
        Me.Lotamount.DisplayFormat.FormatString = "n2"
        Me.Lotamount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Lotamount.FieldName = "Lotamount"
        Me.Lotamount.Name = "Lotamount"
        Me.Lotamount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Lotamount.OptionsFilter.AllowAutoFilter = False
        Me.Lotamount.OptionsFilter.AllowFilter = False
        Me.Lotamount.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum])})
        Me.Lotamount.Visible = True
        Me.Lotamount.VisibleIndex = 6
        Me.Lotamount.Width = 82
        '
        'RepositoryItemCalcEdit1
        '
        Me.RepositoryItemCalcEdit1.AutoHeight = False
        Me.RepositoryItemCalcEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit1.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit1.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit1.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
        '
        'RpSN
        '
        Me.RpSN.AutoHeight = False
        Me.RpSN.Name = "RpSN"
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        Me.RepositoryItemDateEdit1.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.Mask.EditMask = "99/99/0000"
        Me.RepositoryItemTextEdit2.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Simple
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'LbChkStcode
        '
        Me.LbChkStcode.AutoSize = True
        Me.LbChkStcode.Location = New System.Drawing.Point(10, 13)
        Me.LbChkStcode.Name = "LbChkStcode"
        Me.LbChkStcode.Size = New System.Drawing.Size(61, 13)
        Me.LbChkStcode.TabIndex = 6
        Me.LbChkStcode.Text = "รหัสสินค้า : "
        '
        'BtnOk
        '
        Me.BtnOk.ForeColor = System.Drawing.Color.Black
        Me.BtnOk.Image = CType(resources.GetObject("BtnOk.Image"), System.Drawing.Image)
        Me.BtnOk.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnOk.Location = New System.Drawing.Point(11, 313)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(360, 56)
        Me.BtnOk.TabIndex = 278
        Me.BtnOk.Text = "ตกลง"
        Me.BtnOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.ForeColor = System.Drawing.Color.Black
        Me.BtnExit.Image = CType(resources.GetObject("BtnExit.Image"), System.Drawing.Image)
        Me.BtnExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExit.Location = New System.Drawing.Point(379, 313)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(360, 56)
        Me.BtnExit.TabIndex = 279
        Me.BtnExit.Text = "ยกเลิก"
        Me.BtnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(755, 404)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LbChkMode)
        Me.TabPage1.Controls.Add(Me.TxtTotallotsumcost)
        Me.TabPage1.Controls.Add(Me.LbArcode)
        Me.TabPage1.Controls.Add(Me.LbPricetype)
        Me.TabPage1.Controls.Add(Me.TxtTotallotprice)
        Me.TabPage1.Controls.Add(Me.LbTotallotprice)
        Me.TabPage1.Controls.Add(Me.BtnRefresh)
        Me.TabPage1.Controls.Add(Me.TxtTotallotlotreducemoney)
        Me.TabPage1.Controls.Add(Me.LbTotallotlotreducemoney)
        Me.TabPage1.Controls.Add(Me.TxtTotallotamount)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.LbBarcode)
        Me.TabPage1.Controls.Add(Me.TxtLotno)
        Me.TabPage1.Controls.Add(Me.LbRefdoc)
        Me.TabPage1.Controls.Add(Me.LbSrcdoc)
        Me.TabPage1.Controls.Add(Me.TxtStdes)
        Me.TabPage1.Controls.Add(Me.LbStdes)
        Me.TabPage1.Controls.Add(Me.TxtQuan)
        Me.TabPage1.Controls.Add(Me.TxtStcode)
        Me.TabPage1.Controls.Add(Me.TxtItem)
        Me.TabPage1.Controls.Add(Me.LbChkQuan)
        Me.TabPage1.Controls.Add(Me.LbChkStcode)
        Me.TabPage1.Controls.Add(Me.BtnExit)
        Me.TabPage1.Controls.Add(Me.BtnOk)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(747, 377)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูล Lot Number"
        '
        'LbChkMode
        '
        Me.LbChkMode.AutoSize = True
        Me.LbChkMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbChkMode.Location = New System.Drawing.Point(496, 13)
        Me.LbChkMode.Name = "LbChkMode"
        Me.LbChkMode.Size = New System.Drawing.Size(34, 13)
        Me.LbChkMode.TabIndex = 307
        Me.LbChkMode.Text = "Mode"
        Me.LbChkMode.Visible = False
        '
        'TxtTotallotsumcost
        '
        Me.TxtTotallotsumcost.Enabled = False
        Me.TxtTotallotsumcost.Location = New System.Drawing.Point(65, 256)
        Me.TxtTotallotsumcost.Name = "TxtTotallotsumcost"
        Me.TxtTotallotsumcost.Properties.Appearance.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.TxtTotallotsumcost.Properties.Appearance.Options.UseForeColor = True
        Me.TxtTotallotsumcost.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotallotsumcost.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtTotallotsumcost.Properties.DisplayFormat.FormatString = "n"
        Me.TxtTotallotsumcost.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotallotsumcost.Properties.EditFormat.FormatString = "n"
        Me.TxtTotallotsumcost.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotallotsumcost.Properties.Mask.EditMask = "n"
        Me.TxtTotallotsumcost.Size = New System.Drawing.Size(102, 20)
        Me.TxtTotallotsumcost.TabIndex = 306
        Me.TxtTotallotsumcost.TabStop = False
        Me.TxtTotallotsumcost.Visible = False
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.Location = New System.Drawing.Point(558, 13)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(41, 13)
        Me.LbArcode.TabIndex = 305
        Me.LbArcode.Text = "Arcode"
        Me.LbArcode.Visible = False
        '
        'LbPricetype
        '
        Me.LbPricetype.AutoSize = True
        Me.LbPricetype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPricetype.Location = New System.Drawing.Point(613, 13)
        Me.LbPricetype.Name = "LbPricetype"
        Me.LbPricetype.Size = New System.Drawing.Size(51, 13)
        Me.LbPricetype.TabIndex = 304
        Me.LbPricetype.Text = "Pricetype"
        Me.LbPricetype.Visible = False
        '
        'TxtTotallotprice
        '
        Me.TxtTotallotprice.Enabled = False
        Me.TxtTotallotprice.Location = New System.Drawing.Point(245, 282)
        Me.TxtTotallotprice.Name = "TxtTotallotprice"
        Me.TxtTotallotprice.Properties.Appearance.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.TxtTotallotprice.Properties.Appearance.Options.UseForeColor = True
        Me.TxtTotallotprice.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotallotprice.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtTotallotprice.Properties.DisplayFormat.FormatString = "n"
        Me.TxtTotallotprice.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotallotprice.Properties.EditFormat.FormatString = "n"
        Me.TxtTotallotprice.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotallotprice.Properties.Mask.EditMask = "n"
        Me.TxtTotallotprice.Size = New System.Drawing.Size(102, 20)
        Me.TxtTotallotprice.TabIndex = 302
        Me.TxtTotallotprice.TabStop = False
        '
        'LbTotallotprice
        '
        Me.LbTotallotprice.AutoSize = True
        Me.LbTotallotprice.Location = New System.Drawing.Point(186, 285)
        Me.LbTotallotprice.Name = "LbTotallotprice"
        Me.LbTotallotprice.Size = New System.Drawing.Size(53, 13)
        Me.LbTotallotprice.TabIndex = 303
        Me.LbTotallotprice.Text = "รวมเงิน : "
        Me.LbTotallotprice.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Image = CType(resources.GetObject("BtnRefresh.Image"), System.Drawing.Image)
        Me.BtnRefresh.Location = New System.Drawing.Point(670, 8)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(69, 49)
        Me.BtnRefresh.TabIndex = 301
        Me.BtnRefresh.TabStop = False
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'TxtTotallotlotreducemoney
        '
        Me.TxtTotallotlotreducemoney.Enabled = False
        Me.TxtTotallotlotreducemoney.Location = New System.Drawing.Point(444, 282)
        Me.TxtTotallotlotreducemoney.Name = "TxtTotallotlotreducemoney"
        Me.TxtTotallotlotreducemoney.Properties.Appearance.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.TxtTotallotlotreducemoney.Properties.Appearance.Options.UseForeColor = True
        Me.TxtTotallotlotreducemoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotallotlotreducemoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtTotallotlotreducemoney.Properties.DisplayFormat.FormatString = "n"
        Me.TxtTotallotlotreducemoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotallotlotreducemoney.Properties.EditFormat.FormatString = "n"
        Me.TxtTotallotlotreducemoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotallotlotreducemoney.Properties.Mask.EditMask = "n"
        Me.TxtTotallotlotreducemoney.Size = New System.Drawing.Size(102, 20)
        Me.TxtTotallotlotreducemoney.TabIndex = 298
        Me.TxtTotallotlotreducemoney.TabStop = False
        '
        'LbTotallotlotreducemoney
        '
        Me.LbTotallotlotreducemoney.AutoSize = True
        Me.LbTotallotlotreducemoney.Location = New System.Drawing.Point(370, 285)
        Me.LbTotallotlotreducemoney.Name = "LbTotallotlotreducemoney"
        Me.LbTotallotlotreducemoney.Size = New System.Drawing.Size(68, 13)
        Me.LbTotallotlotreducemoney.TabIndex = 299
        Me.LbTotallotlotreducemoney.Text = "รวมส่วนลด : "
        Me.LbTotallotlotreducemoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotallotamount
        '
        Me.TxtTotallotamount.Enabled = False
        Me.TxtTotallotamount.Location = New System.Drawing.Point(637, 282)
        Me.TxtTotallotamount.Name = "TxtTotallotamount"
        Me.TxtTotallotamount.Properties.Appearance.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.TxtTotallotamount.Properties.Appearance.Options.UseForeColor = True
        Me.TxtTotallotamount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotallotamount.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtTotallotamount.Properties.DisplayFormat.FormatString = "n"
        Me.TxtTotallotamount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotallotamount.Properties.EditFormat.FormatString = "n"
        Me.TxtTotallotamount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotallotamount.Properties.Mask.EditMask = "n"
        Me.TxtTotallotamount.Size = New System.Drawing.Size(102, 20)
        Me.TxtTotallotamount.TabIndex = 296
        Me.TxtTotallotamount.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(570, 285)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 297
        Me.Label1.Text = "รวมทั้งสิ้น : "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbBarcode
        '
        Me.LbBarcode.AutoSize = True
        Me.LbBarcode.Location = New System.Drawing.Point(10, 39)
        Me.LbBarcode.Name = "LbBarcode"
        Me.LbBarcode.Size = New System.Drawing.Size(71, 13)
        Me.LbBarcode.TabIndex = 294
        Me.LbBarcode.Text = "Lot Number : "
        '
        'TxtLotno
        '
        Me.TxtLotno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLotno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtLotno.Location = New System.Drawing.Point(90, 36)
        Me.TxtLotno.MaxLength = 30
        Me.TxtLotno.Name = "TxtLotno"
        Me.TxtLotno.Size = New System.Drawing.Size(574, 20)
        Me.TxtLotno.TabIndex = 0
        '
        'LbRefdoc
        '
        Me.LbRefdoc.AutoSize = True
        Me.LbRefdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefdoc.Location = New System.Drawing.Point(18, 334)
        Me.LbRefdoc.Name = "LbRefdoc"
        Me.LbRefdoc.Size = New System.Drawing.Size(54, 13)
        Me.LbRefdoc.TabIndex = 293
        Me.LbRefdoc.Text = "LbRefdoc"
        Me.LbRefdoc.Visible = False
        '
        'LbSrcdoc
        '
        Me.LbSrcdoc.AutoSize = True
        Me.LbSrcdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSrcdoc.Location = New System.Drawing.Point(18, 321)
        Me.LbSrcdoc.Name = "LbSrcdoc"
        Me.LbSrcdoc.Size = New System.Drawing.Size(53, 13)
        Me.LbSrcdoc.TabIndex = 292
        Me.LbSrcdoc.Text = "LbSrcdoc"
        Me.LbSrcdoc.Visible = False
        '
        'TxtStdes
        '
        Me.TxtStdes.ForeColor = System.Drawing.Color.Red
        Me.TxtStdes.Location = New System.Drawing.Point(291, 10)
        Me.TxtStdes.MaxLength = 30
        Me.TxtStdes.Name = "TxtStdes"
        Me.TxtStdes.ReadOnly = True
        Me.TxtStdes.Size = New System.Drawing.Size(373, 20)
        Me.TxtStdes.TabIndex = 1
        Me.TxtStdes.TabStop = False
        '
        'LbStdes
        '
        Me.LbStdes.AutoSize = True
        Me.LbStdes.Location = New System.Drawing.Point(223, 13)
        Me.LbStdes.Name = "LbStdes"
        Me.LbStdes.Size = New System.Drawing.Size(70, 13)
        Me.LbStdes.TabIndex = 291
        Me.LbStdes.Text = "รายละเอียด : "
        '
        'TxtQuan
        '
        Me.TxtQuan.Enabled = False
        Me.TxtQuan.Location = New System.Drawing.Point(65, 282)
        Me.TxtQuan.Name = "TxtQuan"
        Me.TxtQuan.Properties.Appearance.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.TxtQuan.Properties.Appearance.Options.UseForeColor = True
        Me.TxtQuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtQuan.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtQuan.Properties.DisplayFormat.FormatString = "n"
        Me.TxtQuan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtQuan.Properties.EditFormat.FormatString = "n"
        Me.TxtQuan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtQuan.Properties.Mask.EditMask = "n"
        Me.TxtQuan.Size = New System.Drawing.Size(102, 20)
        Me.TxtQuan.TabIndex = 5
        Me.TxtQuan.TabStop = False
        '
        'TxtStcode
        '
        Me.TxtStcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtStcode.ForeColor = System.Drawing.Color.Red
        Me.TxtStcode.Location = New System.Drawing.Point(90, 10)
        Me.TxtStcode.MaxLength = 30
        Me.TxtStcode.Name = "TxtStcode"
        Me.TxtStcode.ReadOnly = True
        Me.TxtStcode.Size = New System.Drawing.Size(128, 20)
        Me.TxtStcode.TabIndex = 0
        Me.TxtStcode.TabStop = False
        '
        'TxtItem
        '
        Me.TxtItem.Location = New System.Drawing.Point(13, 256)
        Me.TxtItem.Name = "TxtItem"
        Me.TxtItem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtItem.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtItem.Properties.DisplayFormat.FormatString = "n"
        Me.TxtItem.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtItem.Properties.EditFormat.FormatString = "n"
        Me.TxtItem.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtItem.Properties.Mask.EditMask = "n"
        Me.TxtItem.Size = New System.Drawing.Size(34, 20)
        Me.TxtItem.TabIndex = 288
        Me.TxtItem.Visible = False
        '
        'LbChkQuan
        '
        Me.LbChkQuan.AutoSize = True
        Me.LbChkQuan.Location = New System.Drawing.Point(11, 285)
        Me.LbChkQuan.Name = "LbChkQuan"
        Me.LbChkQuan.Size = New System.Drawing.Size(49, 13)
        Me.LbChkQuan.TabIndex = 286
        Me.LbChkQuan.Text = "จำนวน : "
        Me.LbChkQuan.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_salelotnumber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(755, 404)
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_salelotnumber"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lot Number"
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpLotlocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpLotreducemoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtTotallotsumcost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotallotprice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotallotlotreducemoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotallotamount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtQuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtItem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
