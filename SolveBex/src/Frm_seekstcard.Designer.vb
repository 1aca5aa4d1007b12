Partial Class Frm_seekstcard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_seekstcard))
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Barcodeitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Usecount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locationcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stremains = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Remain = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Remainall = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcut = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.TxtSeek = New System.Windows.Forms.TextBox()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtDayschk = New DevExpress.XtraEditors.DateEdit()
        Me.LbYears = New System.Windows.Forms.Label()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.LbBarcode = New System.Windows.Forms.Label()
        Me.TxtBarcode = New System.Windows.Forms.TextBox()
        Me.GridControlLot = New DevExpress.XtraGrid.GridControl()
        Me.GridViewLot = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Lotno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Lotremain = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ChkCalcstock = New System.Windows.Forms.CheckBox()
        Me.ChkAll = New System.Windows.Forms.CheckBox()
        Me.GridControlLocation = New DevExpress.XtraGrid.GridControl()
        Me.GridViewLocation = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Locationcode1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locationdes1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Quan1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LbQuan = New System.Windows.Forms.Label()
        Me.TxtQuan = New DevExpress.XtraEditors.CalcEdit()
        Me.ComboLocationmain = New System.Windows.Forms.ComboBox()
        Me.BtnRefreshLocation = New System.Windows.Forms.Button()
        Me.LbLocationmain = New System.Windows.Forms.Label()
        Me.GridControlSN = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSN = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Chkconf = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpChkconf = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.Locationcodesrc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locationdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Inseries = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcarditem1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtDayschk.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDayschk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlLot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewLot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtQuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpChkconf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(15, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(112, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ค้นจากรายละเอียด"
        Me.RadioButton1.UseVisualStyleBackColor = True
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
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 82)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.Size = New System.Drawing.Size(980, 218)
        Me.GridControl.TabIndex = 2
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stitem, Me.Stcode, Me.Barcodeitem, Me.Stdes, Me.Usecount, Me.Locationcode, Me.SN, Me.Stremains, Me.Remain, Me.Remainall, Me.Stcut})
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
        'Stitem
        '
        Me.Stitem.Caption = "No."
        Me.Stitem.FieldName = "Stitem"
        Me.Stitem.Name = "Stitem"
        Me.Stitem.OptionsColumn.AllowEdit = False
        Me.Stitem.OptionsColumn.AllowFocus = False
        Me.Stitem.Width = 37
        '
        'Stcode
        '
        Me.Stcode.Caption = "รหัสสินค้า"
        Me.Stcode.FieldName = "Stcode"
        Me.Stcode.Name = "Stcode"
        Me.Stcode.OptionsColumn.AllowEdit = False
        Me.Stcode.OptionsColumn.AllowFocus = False
        Me.Stcode.Visible = True
        Me.Stcode.VisibleIndex = 0
        Me.Stcode.Width = 125
        '
        'Barcodeitem
        '
        Me.Barcodeitem.Caption = "บาร์โค๊ด"
        Me.Barcodeitem.FieldName = "Barcodeitem"
        Me.Barcodeitem.Name = "Barcodeitem"
        Me.Barcodeitem.OptionsColumn.AllowEdit = False
        Me.Barcodeitem.OptionsColumn.AllowFocus = False
        Me.Barcodeitem.Visible = True
        Me.Barcodeitem.VisibleIndex = 1
        Me.Barcodeitem.Width = 136
        '
        'Stdes
        '
        Me.Stdes.Caption = "รายละเอียด"
        Me.Stdes.FieldName = "Stdes"
        Me.Stdes.Name = "Stdes"
        Me.Stdes.OptionsColumn.AllowEdit = False
        Me.Stdes.OptionsColumn.AllowFocus = False
        Me.Stdes.Visible = True
        Me.Stdes.VisibleIndex = 2
        Me.Stdes.Width = 262
        '
        'Usecount
        '
        Me.Usecount.Caption = "หน่วยนับ"
        Me.Usecount.FieldName = "Usecount"
        Me.Usecount.Name = "Usecount"
        Me.Usecount.OptionsColumn.AllowEdit = False
        Me.Usecount.OptionsColumn.AllowFocus = False
        Me.Usecount.Visible = True
        Me.Usecount.VisibleIndex = 3
        Me.Usecount.Width = 90
        '
        'Locationcode
        '
        Me.Locationcode.Caption = "รหัสคลัง"
        Me.Locationcode.FieldName = "Locationcode"
        Me.Locationcode.Name = "Locationcode"
        Me.Locationcode.OptionsColumn.AllowEdit = False
        Me.Locationcode.OptionsColumn.AllowFocus = False
        Me.Locationcode.Width = 65
        '
        'SN
        '
        Me.SN.Caption = "SN"
        Me.SN.FieldName = "SN"
        Me.SN.Name = "SN"
        Me.SN.OptionsColumn.AllowEdit = False
        Me.SN.OptionsColumn.AllowFocus = False
        Me.SN.Width = 104
        '
        'Stremains
        '
        Me.Stremains.Caption = "ยอดยกมา"
        Me.Stremains.DisplayFormat.FormatString = "n2"
        Me.Stremains.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Stremains.FieldName = "Stremains"
        Me.Stremains.Name = "Stremains"
        Me.Stremains.OptionsColumn.AllowEdit = False
        Me.Stremains.OptionsColumn.AllowFocus = False
        Me.Stremains.Visible = True
        Me.Stremains.VisibleIndex = 5
        '
        'Remain
        '
        Me.Remain.Caption = "คงเหลือ"
        Me.Remain.DisplayFormat.FormatString = "n2"
        Me.Remain.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Remain.FieldName = "Remain"
        Me.Remain.Name = "Remain"
        Me.Remain.OptionsColumn.AllowEdit = False
        Me.Remain.OptionsColumn.AllowFocus = False
        Me.Remain.Visible = True
        Me.Remain.VisibleIndex = 6
        Me.Remain.Width = 79
        '
        'Remainall
        '
        Me.Remainall.Caption = "คงเหลือทั้งสิ้น"
        Me.Remainall.DisplayFormat.FormatString = "n2"
        Me.Remainall.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Remainall.FieldName = "Remainall"
        Me.Remainall.Name = "Remainall"
        Me.Remainall.OptionsColumn.AllowEdit = False
        Me.Remainall.OptionsColumn.AllowFocus = False
        Me.Remainall.Visible = True
        Me.Remainall.VisibleIndex = 7
        Me.Remainall.Width = 119
        '
        'Stcut
        '
        Me.Stcut.Caption = "จน.ตัดสต๊อก"
        Me.Stcut.FieldName = "Stcut"
        Me.Stcut.Name = "Stcut"
        Me.Stcut.OptionsColumn.AllowEdit = False
        Me.Stcut.OptionsColumn.AllowFocus = False
        Me.Stcut.Visible = True
        Me.Stcut.VisibleIndex = 4
        Me.Stcut.Width = 77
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
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(15, 44)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(157, 17)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.Text = "ค้นหาจากรหัสสินค้า/บาร์โค๊ด"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeek.Location = New System.Drawing.Point(913, 41)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.Text = "ค้น (F7)"
        Me.BtnSeek.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'GroupBox
        '
        Me.GroupBox.Controls.Add(Me.RadioButton3)
        Me.GroupBox.Controls.Add(Me.RadioButton2)
        Me.GroupBox.Controls.Add(Me.RadioButton1)
        Me.GroupBox.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox.Name = "GroupBox"
        Me.GroupBox.Size = New System.Drawing.Size(337, 70)
        Me.GroupBox.TabIndex = 1
        Me.GroupBox.TabStop = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(200, 19)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(131, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "ค้นหาจาก Series สินค้า"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'LbSeektopic
        '
        Me.LbSeektopic.AutoSize = True
        Me.LbSeektopic.Location = New System.Drawing.Point(351, 29)
        Me.LbSeektopic.Name = "LbSeektopic"
        Me.LbSeektopic.Size = New System.Drawing.Size(131, 13)
        Me.LbSeektopic.TabIndex = 39
        Me.LbSeektopic.Text = "รายละเอียดที่ต้องการค้นหา"
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripClear, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'ToolStripSave
        '
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(83, 28)
        Me.ToolStripSave.Text = "ตกลง (F2)"
        Me.ToolStripSave.ToolTipText = "ตกลง (F2)"
        '
        'TxtSeek
        '
        Me.TxtSeek.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSeek.Location = New System.Drawing.Point(354, 56)
        Me.TxtSeek.Name = "TxtSeek"
        Me.TxtSeek.Size = New System.Drawing.Size(341, 20)
        Me.TxtSeek.TabIndex = 0
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.TxtDayschk)
        Me.TabPage1.Controls.Add(Me.LbYears)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.LbBarcode)
        Me.TabPage1.Controls.Add(Me.TxtBarcode)
        Me.TabPage1.Controls.Add(Me.GridControlLot)
        Me.TabPage1.Controls.Add(Me.ChkCalcstock)
        Me.TabPage1.Controls.Add(Me.ChkAll)
        Me.TabPage1.Controls.Add(Me.GridControlLocation)
        Me.TabPage1.Controls.Add(Me.LbQuan)
        Me.TabPage1.Controls.Add(Me.TxtQuan)
        Me.TabPage1.Controls.Add(Me.ComboLocationmain)
        Me.TabPage1.Controls.Add(Me.BtnRefreshLocation)
        Me.TabPage1.Controls.Add(Me.LbLocationmain)
        Me.TabPage1.Controls.Add(Me.GridControlSN)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.GroupBox)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtSeek)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.LbSeektopic)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "เงื่อนไขการค้นหา"
        '
        'TxtDayschk
        '
        Me.TxtDayschk.EditValue = Nothing
        Me.TxtDayschk.Location = New System.Drawing.Point(785, 17)
        Me.TxtDayschk.Name = "TxtDayschk"
        Me.TxtDayschk.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDayschk.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDayschk.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDayschk.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDayschk.Size = New System.Drawing.Size(122, 20)
        Me.TxtDayschk.TabIndex = 303
        Me.TxtDayschk.Visible = False
        '
        'LbYears
        '
        Me.LbYears.AutoSize = True
        Me.LbYears.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbYears.Location = New System.Drawing.Point(872, 40)
        Me.LbYears.Name = "LbYears"
        Me.LbYears.Size = New System.Drawing.Size(35, 13)
        Me.LbYears.TabIndex = 302
        Me.LbYears.Text = "XXXX"
        Me.LbYears.Visible = False
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(374, 483)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 298
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'LbBarcode
        '
        Me.LbBarcode.AutoSize = True
        Me.LbBarcode.Location = New System.Drawing.Point(6, 488)
        Me.LbBarcode.Name = "LbBarcode"
        Me.LbBarcode.Size = New System.Drawing.Size(51, 13)
        Me.LbBarcode.TabIndex = 297
        Me.LbBarcode.Text = "Lot No. : "
        '
        'TxtBarcode
        '
        Me.TxtBarcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtBarcode.Location = New System.Drawing.Point(63, 485)
        Me.TxtBarcode.MaxLength = 30
        Me.TxtBarcode.Name = "TxtBarcode"
        Me.TxtBarcode.Size = New System.Drawing.Size(305, 20)
        Me.TxtBarcode.TabIndex = 296
        '
        'GridControlLot
        '
        Me.GridControlLot.Location = New System.Drawing.Point(8, 333)
        Me.GridControlLot.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlLot.MainView = Me.GridViewLot
        Me.GridControlLot.Name = "GridControlLot"
        Me.GridControlLot.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.GridControlLot.Size = New System.Drawing.Size(980, 143)
        Me.GridControlLot.TabIndex = 171
        Me.GridControlLot.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewLot})
        '
        'GridViewLot
        '
        Me.GridViewLot.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLot.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLot.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLot.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLot.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewLot.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewLot.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewLot.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLot.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewLot.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLot.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLot.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewLot.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewLot.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewLot.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewLot.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewLot.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewLot.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewLot.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewLot.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLot.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLot.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLot.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLot.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewLot.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewLot.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewLot.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewLot.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewLot.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewLot.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewLot.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewLot.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewLot.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewLot.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewLot.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewLot.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewLot.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewLot.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewLot.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewLot.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLot.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLot.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLot.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLot.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewLot.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewLot.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewLot.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLot.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLot.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewLot.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewLot.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewLot.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLot.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLot.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewLot.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewLot.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewLot.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewLot.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLot.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewLot.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewLot.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLot.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLot.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewLot.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewLot.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewLot.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewLot.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewLot.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLot.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLot.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLot.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLot.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewLot.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewLot.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewLot.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLot.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewLot.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewLot.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewLot.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewLot.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewLot.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewLot.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewLot.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewLot.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLot.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewLot.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewLot.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewLot.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewLot.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewLot.Appearance.Row.Options.UseBackColor = True
        Me.GridViewLot.Appearance.Row.Options.UseForeColor = True
        Me.GridViewLot.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewLot.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewLot.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewLot.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewLot.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewLot.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewLot.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewLot.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewLot.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.Lotno, Me.Lotremain, Me.GridColumn6})
        Me.GridViewLot.GridControl = Me.GridControlLot
        Me.GridViewLot.Name = "GridViewLot"
        Me.GridViewLot.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewLot.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewLot.OptionsCustomization.AllowGroup = False
        Me.GridViewLot.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewLot.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewLot.OptionsView.ShowGroupPanel = False
        Me.GridViewLot.PaintStyleName = "Office2003"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Select"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "Chkconf"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowMove = False
        Me.GridColumn1.OptionsColumn.AllowSize = False
        Me.GridColumn1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn1.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn1.OptionsFilter.AllowFilter = False
        Me.GridColumn1.Width = 43
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.ValueChecked = "Y"
        Me.RepositoryItemCheckEdit1.ValueUnchecked = "N"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "รหัสคลังต้นทาง"
        Me.GridColumn2.FieldName = "Locationcode"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowFocus = False
        Me.GridColumn2.OptionsColumn.AllowMove = False
        Me.GridColumn2.OptionsColumn.AllowSize = False
        Me.GridColumn2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn2.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn2.OptionsFilter.AllowFilter = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        Me.GridColumn2.Width = 154
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "รายละเอียด"
        Me.GridColumn3.FieldName = "Locationdes"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.AllowFocus = False
        Me.GridColumn3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn3.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn3.OptionsFilter.AllowFilter = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 274
        '
        'Lotno
        '
        Me.Lotno.Caption = "หมายเลข Lot"
        Me.Lotno.FieldName = "Inseries"
        Me.Lotno.Name = "Lotno"
        Me.Lotno.OptionsColumn.AllowEdit = False
        Me.Lotno.OptionsColumn.AllowFocus = False
        Me.Lotno.OptionsColumn.AllowMove = False
        Me.Lotno.OptionsColumn.AllowSize = False
        Me.Lotno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Lotno.OptionsFilter.AllowAutoFilter = False
        Me.Lotno.OptionsFilter.AllowFilter = False
        Me.Lotno.Visible = True
        Me.Lotno.VisibleIndex = 3
        Me.Lotno.Width = 342
        '
        'Lotremain
        '
        Me.Lotremain.Caption = "คงเหลือ"
        Me.Lotremain.DisplayFormat.FormatString = "n2"
        Me.Lotremain.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Lotremain.FieldName = "Lotremain"
        Me.Lotremain.Name = "Lotremain"
        Me.Lotremain.OptionsColumn.AllowEdit = False
        Me.Lotremain.OptionsColumn.AllowFocus = False
        Me.Lotremain.OptionsColumn.AllowMove = False
        Me.Lotremain.OptionsColumn.AllowSize = False
        Me.Lotremain.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Lotremain.OptionsFilter.AllowAutoFilter = False
        Me.Lotremain.OptionsFilter.AllowFilter = False
        Me.Lotremain.Visible = True
        Me.Lotremain.VisibleIndex = 4
        Me.Lotremain.Width = 99
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "อ้างถึง"
        Me.GridColumn6.FieldName = "Stcarditem"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.OptionsColumn.AllowFocus = False
        Me.GridColumn6.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn6.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn6.OptionsFilter.AllowFilter = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 2
        Me.GridColumn6.Width = 94
        '
        'ChkCalcstock
        '
        Me.ChkCalcstock.AutoSize = True
        Me.ChkCalcstock.Location = New System.Drawing.Point(887, 310)
        Me.ChkCalcstock.Name = "ChkCalcstock"
        Me.ChkCalcstock.Size = New System.Drawing.Size(101, 17)
        Me.ChkCalcstock.TabIndex = 170
        Me.ChkCalcstock.Text = "สรุปยอดคงเหลือ"
        Me.ChkCalcstock.UseVisualStyleBackColor = True
        '
        'ChkAll
        '
        Me.ChkAll.AutoSize = True
        Me.ChkAll.Location = New System.Drawing.Point(8, 487)
        Me.ChkAll.Name = "ChkAll"
        Me.ChkAll.Size = New System.Drawing.Size(70, 17)
        Me.ChkAll.TabIndex = 169
        Me.ChkAll.Text = "Select All"
        Me.ChkAll.UseVisualStyleBackColor = True
        '
        'GridControlLocation
        '
        Me.GridControlLocation.Location = New System.Drawing.Point(8, 333)
        Me.GridControlLocation.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlLocation.MainView = Me.GridViewLocation
        Me.GridControlLocation.Name = "GridControlLocation"
        Me.GridControlLocation.Size = New System.Drawing.Size(980, 143)
        Me.GridControlLocation.TabIndex = 168
        Me.GridControlLocation.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewLocation})
        '
        'GridViewLocation
        '
        Me.GridViewLocation.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocation.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewLocation.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewLocation.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocation.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocation.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewLocation.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewLocation.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewLocation.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocation.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocation.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewLocation.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewLocation.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocation.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocation.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocation.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewLocation.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLocation.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewLocation.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.Row.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.Row.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewLocation.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewLocation.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewLocation.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Locationcode1, Me.Locationdes1, Me.Quan1})
        Me.GridViewLocation.GridControl = Me.GridControlLocation
        Me.GridViewLocation.Name = "GridViewLocation"
        Me.GridViewLocation.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewLocation.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewLocation.OptionsCustomization.AllowGroup = False
        Me.GridViewLocation.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewLocation.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewLocation.OptionsView.ShowGroupPanel = False
        Me.GridViewLocation.PaintStyleName = "Office2003"
        '
        'Locationcode1
        '
        Me.Locationcode1.Caption = "รหัสคลังต้นทาง"
        Me.Locationcode1.FieldName = "Locationcode"
        Me.Locationcode1.Name = "Locationcode1"
        Me.Locationcode1.OptionsColumn.AllowEdit = False
        Me.Locationcode1.OptionsColumn.AllowFocus = False
        Me.Locationcode1.OptionsColumn.AllowMove = False
        Me.Locationcode1.OptionsColumn.AllowSize = False
        Me.Locationcode1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Locationcode1.OptionsFilter.AllowAutoFilter = False
        Me.Locationcode1.OptionsFilter.AllowFilter = False
        Me.Locationcode1.Visible = True
        Me.Locationcode1.VisibleIndex = 0
        Me.Locationcode1.Width = 153
        '
        'Locationdes1
        '
        Me.Locationdes1.Caption = "รายละเอียด"
        Me.Locationdes1.FieldName = "Locationdes"
        Me.Locationdes1.Name = "Locationdes1"
        Me.Locationdes1.OptionsColumn.AllowEdit = False
        Me.Locationdes1.OptionsColumn.AllowFocus = False
        Me.Locationdes1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Locationdes1.OptionsFilter.AllowAutoFilter = False
        Me.Locationdes1.OptionsFilter.AllowFilter = False
        Me.Locationdes1.Visible = True
        Me.Locationdes1.VisibleIndex = 1
        Me.Locationdes1.Width = 326
        '
        'Quan1
        '
        Me.Quan1.Caption = "คงเหลือ"
        Me.Quan1.DisplayFormat.FormatString = "n2"
        Me.Quan1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Quan1.FieldName = "Quan"
        Me.Quan1.Name = "Quan1"
        Me.Quan1.OptionsColumn.AllowEdit = False
        Me.Quan1.OptionsColumn.AllowFocus = False
        Me.Quan1.OptionsColumn.AllowMove = False
        Me.Quan1.OptionsColumn.AllowSize = False
        Me.Quan1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Quan1.OptionsFilter.AllowAutoFilter = False
        Me.Quan1.OptionsFilter.AllowFilter = False
        Me.Quan1.Visible = True
        Me.Quan1.VisibleIndex = 2
        Me.Quan1.Width = 151
        '
        'LbQuan
        '
        Me.LbQuan.AutoSize = True
        Me.LbQuan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbQuan.Location = New System.Drawing.Point(749, 488)
        Me.LbQuan.Name = "LbQuan"
        Me.LbQuan.Size = New System.Drawing.Size(102, 13)
        Me.LbQuan.TabIndex = 167
        Me.LbQuan.Text = "จำนวนที่ต้องการโอน"
        Me.LbQuan.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtQuan
        '
        Me.TxtQuan.Location = New System.Drawing.Point(857, 485)
        Me.TxtQuan.Name = "TxtQuan"
        Me.TxtQuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtQuan.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtQuan.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtQuan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtQuan.Properties.EditFormat.FormatString = "n2"
        Me.TxtQuan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtQuan.Properties.Mask.EditMask = "n2"
        Me.TxtQuan.Size = New System.Drawing.Size(131, 20)
        Me.TxtQuan.TabIndex = 166
        '
        'ComboLocationmain
        '
        Me.ComboLocationmain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLocationmain.FormattingEnabled = True
        Me.ComboLocationmain.Location = New System.Drawing.Point(524, 485)
        Me.ComboLocationmain.Name = "ComboLocationmain"
        Me.ComboLocationmain.Size = New System.Drawing.Size(186, 21)
        Me.ComboLocationmain.TabIndex = 161
        '
        'BtnRefreshLocation
        '
        Me.BtnRefreshLocation.Image = CType(resources.GetObject("BtnRefreshLocation.Image"), System.Drawing.Image)
        Me.BtnRefreshLocation.Location = New System.Drawing.Point(716, 483)
        Me.BtnRefreshLocation.Name = "BtnRefreshLocation"
        Me.BtnRefreshLocation.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshLocation.TabIndex = 163
        Me.BtnRefreshLocation.TabStop = False
        Me.BtnRefreshLocation.UseVisualStyleBackColor = True
        '
        'LbLocationmain
        '
        Me.LbLocationmain.AutoSize = True
        Me.LbLocationmain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbLocationmain.Location = New System.Drawing.Point(416, 488)
        Me.LbLocationmain.Name = "LbLocationmain"
        Me.LbLocationmain.Size = New System.Drawing.Size(86, 13)
        Me.LbLocationmain.TabIndex = 162
        Me.LbLocationmain.Text = "รหัสคลังปลายทาง"
        '
        'GridControlSN
        '
        Me.GridControlSN.Location = New System.Drawing.Point(8, 333)
        Me.GridControlSN.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSN.MainView = Me.GridViewSN
        Me.GridControlSN.Name = "GridControlSN"
        Me.GridControlSN.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpChkconf})
        Me.GridControlSN.Size = New System.Drawing.Size(980, 143)
        Me.GridControlSN.TabIndex = 74
        Me.GridControlSN.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSN})
        '
        'GridViewSN
        '
        Me.GridViewSN.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSN.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSN.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSN.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSN.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSN.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSN.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSN.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSN.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSN.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSN.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSN.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSN.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSN.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSN.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSN.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSN.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSN.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSN.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSN.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSN.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSN.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSN.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSN.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSN.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSN.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSN.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSN.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSN.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSN.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSN.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSN.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSN.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSN.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSN.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSN.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSN.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSN.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSN.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSN.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSN.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSN.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSN.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSN.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSN.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSN.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSN.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSN.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSN.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSN.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSN.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSN.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSN.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSN.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSN.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSN.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSN.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSN.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSN.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSN.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSN.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSN.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSN.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSN.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSN.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSN.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSN.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSN.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSN.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSN.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSN.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSN.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSN.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSN.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSN.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSN.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSN.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSN.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSN.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSN.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSN.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSN.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSN.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSN.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSN.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSN.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSN.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSN.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSN.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSN.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSN.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSN.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSN.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSN.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSN.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSN.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSN.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSN.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSN.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSN.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Chkconf, Me.Locationcodesrc, Me.Locationdes, Me.Inseries, Me.Quan, Me.Stcarditem1})
        Me.GridViewSN.GridControl = Me.GridControlSN
        Me.GridViewSN.Name = "GridViewSN"
        Me.GridViewSN.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSN.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSN.OptionsCustomization.AllowGroup = False
        Me.GridViewSN.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSN.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSN.OptionsView.ShowGroupPanel = False
        Me.GridViewSN.PaintStyleName = "Office2003"
        '
        'Chkconf
        '
        Me.Chkconf.Caption = "Select"
        Me.Chkconf.ColumnEdit = Me.RpChkconf
        Me.Chkconf.FieldName = "Chkconf"
        Me.Chkconf.Name = "Chkconf"
        Me.Chkconf.OptionsColumn.AllowMove = False
        Me.Chkconf.OptionsColumn.AllowSize = False
        Me.Chkconf.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Chkconf.OptionsFilter.AllowAutoFilter = False
        Me.Chkconf.OptionsFilter.AllowFilter = False
        Me.Chkconf.Visible = True
        Me.Chkconf.VisibleIndex = 0
        Me.Chkconf.Width = 43
        '
        'RpChkconf
        '
        Me.RpChkconf.AutoHeight = False
        Me.RpChkconf.Name = "RpChkconf"
        Me.RpChkconf.ValueChecked = "Y"
        Me.RpChkconf.ValueUnchecked = "N"
        '
        'Locationcodesrc
        '
        Me.Locationcodesrc.Caption = "รหัสคลังต้นทาง"
        Me.Locationcodesrc.FieldName = "Locationcode"
        Me.Locationcodesrc.Name = "Locationcodesrc"
        Me.Locationcodesrc.OptionsColumn.AllowEdit = False
        Me.Locationcodesrc.OptionsColumn.AllowFocus = False
        Me.Locationcodesrc.OptionsColumn.AllowMove = False
        Me.Locationcodesrc.OptionsColumn.AllowSize = False
        Me.Locationcodesrc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Locationcodesrc.OptionsFilter.AllowAutoFilter = False
        Me.Locationcodesrc.OptionsFilter.AllowFilter = False
        Me.Locationcodesrc.Visible = True
        Me.Locationcodesrc.VisibleIndex = 1
        Me.Locationcodesrc.Width = 119
        '
        'Locationdes
        '
        Me.Locationdes.Caption = "รายละเอียด"
        Me.Locationdes.FieldName = "Locationdes"
        Me.Locationdes.Name = "Locationdes"
        Me.Locationdes.OptionsColumn.AllowEdit = False
        Me.Locationdes.OptionsColumn.AllowFocus = False
        Me.Locationdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Locationdes.OptionsFilter.AllowAutoFilter = False
        Me.Locationdes.OptionsFilter.AllowFilter = False
        Me.Locationdes.Visible = True
        Me.Locationdes.VisibleIndex = 2
        Me.Locationdes.Width = 211
        '
        'Inseries
        '
        Me.Inseries.Caption = "Serial number"
        Me.Inseries.FieldName = "Inseries"
        Me.Inseries.Name = "Inseries"
        Me.Inseries.OptionsColumn.AllowEdit = False
        Me.Inseries.OptionsColumn.AllowFocus = False
        Me.Inseries.OptionsColumn.AllowMove = False
        Me.Inseries.OptionsColumn.AllowSize = False
        Me.Inseries.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Inseries.OptionsFilter.AllowAutoFilter = False
        Me.Inseries.OptionsFilter.AllowFilter = False
        Me.Inseries.Visible = True
        Me.Inseries.VisibleIndex = 3
        Me.Inseries.Width = 257
        '
        'Quan
        '
        Me.Quan.Caption = "คงเหลือ"
        Me.Quan.DisplayFormat.FormatString = "n2"
        Me.Quan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Quan.FieldName = "Quan"
        Me.Quan.Name = "Quan"
        Me.Quan.OptionsColumn.AllowEdit = False
        Me.Quan.OptionsColumn.AllowFocus = False
        Me.Quan.OptionsColumn.AllowMove = False
        Me.Quan.OptionsColumn.AllowSize = False
        Me.Quan.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Quan.OptionsFilter.AllowAutoFilter = False
        Me.Quan.OptionsFilter.AllowFilter = False
        Me.Quan.Width = 79
        '
        'Stcarditem1
        '
        Me.Stcarditem1.Caption = "Stcarditem"
        Me.Stcarditem1.FieldName = "Stcarditem"
        Me.Stcarditem1.Name = "Stcarditem1"
        '
        'LbDays
        '
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(701, 59)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(68, 13)
        Me.LbDays.TabIndex = 73
        Me.LbDays.Text = "ข้อมูล ณ วันที่"
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(785, 56)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDays.Properties.ReadOnly = True
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(122, 20)
        Me.TxtDays.TabIndex = 72
        '
        'Frm_seekstcard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_seekstcard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ค้นหารหัสสินค้า"
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox.ResumeLayout(False)
        Me.GroupBox.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtDayschk.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDayschk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlLot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewLot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtQuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpChkconf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
