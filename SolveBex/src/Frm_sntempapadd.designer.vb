<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_sntempapadd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_sntempapadd))
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RowNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpSN = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.SNLocation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpSNLocation = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Stcarditem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LbChkStcode = New System.Windows.Forms.Label()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtRefdoc = New System.Windows.Forms.TextBox()
        Me.TxtSrcdoc = New System.Windows.Forms.TextBox()
        Me.TxtStdes = New System.Windows.Forms.TextBox()
        Me.LbStdes = New System.Windows.Forms.Label()
        Me.TxtQuan = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtStcode = New System.Windows.Forms.TextBox()
        Me.TxtItem = New DevExpress.XtraEditors.CalcEdit()
        Me.LbChkQuan = New System.Windows.Forms.Label()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.LbNumend = New System.Windows.Forms.Label()
        Me.TxtNumend = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtNumbegin = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtSeries = New System.Windows.Forms.TextBox()
        Me.BtnAddSN = New System.Windows.Forms.Button()
        Me.LbNumbegin = New System.Windows.Forms.Label()
        Me.LbSeries = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.LbBarcode = New System.Windows.Forms.Label()
        Me.TxtBarcode = New System.Windows.Forms.TextBox()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSNLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtQuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtItem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNumend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNumbegin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(11, 93)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpSN, Me.RpSNLocation})
        Me.GridControl.Size = New System.Drawing.Size(606, 183)
        Me.GridControl.TabIndex = 5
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.RowNo, Me.SN, Me.SNLocation, Me.Stcarditem})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowColumnResizing = False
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
        'RowNo
        '
        Me.RowNo.Caption = "Row"
        Me.RowNo.FieldName = "RowNo"
        Me.RowNo.Name = "RowNo"
        '
        'SN
        '
        Me.SN.AppearanceCell.Options.UseTextOptions = True
        Me.SN.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.SN.AppearanceHeader.Options.UseTextOptions = True
        Me.SN.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.SN.Caption = "Series Number"
        Me.SN.ColumnEdit = Me.RpSN
        Me.SN.FieldName = "SN"
        Me.SN.Name = "SN"
        Me.SN.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.SN.OptionsFilter.AllowAutoFilter = False
        Me.SN.OptionsFilter.AllowFilter = False
        Me.SN.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count)})
        Me.SN.Visible = True
        Me.SN.VisibleIndex = 0
        Me.SN.Width = 390
        '
        'RpSN
        '
        Me.RpSN.AutoHeight = False
        Me.RpSN.Name = "RpSN"
        '
        'SNLocation
        '
        Me.SNLocation.Caption = "คลังสินค้า"
        Me.SNLocation.ColumnEdit = Me.RpSNLocation
        Me.SNLocation.FieldName = "SNLocation"
        Me.SNLocation.Name = "SNLocation"
        Me.SNLocation.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.SNLocation.OptionsFilter.AllowAutoFilter = False
        Me.SNLocation.OptionsFilter.AllowFilter = False
        Me.SNLocation.Visible = True
        Me.SNLocation.VisibleIndex = 1
        Me.SNLocation.Width = 199
        '
        'RpSNLocation
        '
        Me.RpSNLocation.AutoHeight = False
        Me.RpSNLocation.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpSNLocation.Name = "RpSNLocation"
        Me.RpSNLocation.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'Stcarditem
        '
        Me.Stcarditem.Caption = "ลำดับ"
        Me.Stcarditem.FieldName = "Stcarditem"
        Me.Stcarditem.Name = "Stcarditem"
        Me.Stcarditem.OptionsColumn.AllowEdit = False
        Me.Stcarditem.OptionsColumn.AllowFocus = False
        Me.Stcarditem.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Stcarditem.OptionsFilter.AllowAutoFilter = False
        Me.Stcarditem.OptionsFilter.AllowFilter = False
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
        Me.BtnOk.Location = New System.Drawing.Point(11, 311)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(310, 56)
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
        Me.BtnExit.Location = New System.Drawing.Point(327, 311)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(290, 56)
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
        Me.TabControl.Size = New System.Drawing.Size(638, 404)
        Me.TabControl.TabIndex = 280
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LbBarcode)
        Me.TabPage1.Controls.Add(Me.TxtBarcode)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtRefdoc)
        Me.TabPage1.Controls.Add(Me.TxtSrcdoc)
        Me.TabPage1.Controls.Add(Me.TxtStdes)
        Me.TabPage1.Controls.Add(Me.LbStdes)
        Me.TabPage1.Controls.Add(Me.TxtQuan)
        Me.TabPage1.Controls.Add(Me.TxtStcode)
        Me.TabPage1.Controls.Add(Me.TxtItem)
        Me.TabPage1.Controls.Add(Me.LbChkQuan)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.LbNumend)
        Me.TabPage1.Controls.Add(Me.TxtNumend)
        Me.TabPage1.Controls.Add(Me.TxtNumbegin)
        Me.TabPage1.Controls.Add(Me.TxtSeries)
        Me.TabPage1.Controls.Add(Me.LbChkStcode)
        Me.TabPage1.Controls.Add(Me.BtnExit)
        Me.TabPage1.Controls.Add(Me.BtnAddSN)
        Me.TabPage1.Controls.Add(Me.BtnOk)
        Me.TabPage1.Controls.Add(Me.LbNumbegin)
        Me.TabPage1.Controls.Add(Me.LbSeries)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(630, 377)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูล Series Number"
        '
        'TxtRefdoc
        '
        Me.TxtRefdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRefdoc.ForeColor = System.Drawing.Color.Red
        Me.TxtRefdoc.Location = New System.Drawing.Point(29, 136)
        Me.TxtRefdoc.MaxLength = 30
        Me.TxtRefdoc.Name = "TxtRefdoc"
        Me.TxtRefdoc.ReadOnly = True
        Me.TxtRefdoc.Size = New System.Drawing.Size(115, 20)
        Me.TxtRefdoc.TabIndex = 293
        Me.TxtRefdoc.TabStop = False
        Me.TxtRefdoc.Visible = False
        '
        'TxtSrcdoc
        '
        Me.TxtSrcdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSrcdoc.ForeColor = System.Drawing.Color.Red
        Me.TxtSrcdoc.Location = New System.Drawing.Point(29, 162)
        Me.TxtSrcdoc.MaxLength = 30
        Me.TxtSrcdoc.Name = "TxtSrcdoc"
        Me.TxtSrcdoc.ReadOnly = True
        Me.TxtSrcdoc.Size = New System.Drawing.Size(114, 20)
        Me.TxtSrcdoc.TabIndex = 292
        Me.TxtSrcdoc.TabStop = False
        Me.TxtSrcdoc.Visible = False
        '
        'TxtStdes
        '
        Me.TxtStdes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtStdes.ForeColor = System.Drawing.Color.Red
        Me.TxtStdes.Location = New System.Drawing.Point(291, 10)
        Me.TxtStdes.MaxLength = 30
        Me.TxtStdes.Name = "TxtStdes"
        Me.TxtStdes.ReadOnly = True
        Me.TxtStdes.Size = New System.Drawing.Size(253, 20)
        Me.TxtStdes.TabIndex = 1
        Me.TxtStdes.TabStop = False
        '
        'LbStdes
        '
        Me.LbStdes.Location = New System.Drawing.Point(223, 13)
        Me.LbStdes.Name = "LbStdes"
        Me.LbStdes.Size = New System.Drawing.Size(70, 13)
        Me.LbStdes.TabIndex = 291
        Me.LbStdes.Text = "รายละเอียด : "
        Me.LbStdes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtQuan
        '
        Me.TxtQuan.Enabled = False
        Me.TxtQuan.Location = New System.Drawing.Point(476, 282)
        Me.TxtQuan.Name = "TxtQuan"
        Me.TxtQuan.Properties.Appearance.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.TxtQuan.Properties.Appearance.Options.UseForeColor = True
        Me.TxtQuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtQuan.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtQuan.Properties.DisplayFormat.FormatString = "n"
        Me.TxtQuan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtQuan.Properties.EditFormat.FormatString = "n"
        Me.TxtQuan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtQuan.Properties.Mask.EditMask = "n"
        Me.TxtQuan.Size = New System.Drawing.Size(141, 20)
        Me.TxtQuan.TabIndex = 290
        Me.TxtQuan.TabStop = False
        '
        'TxtStcode
        '
        Me.TxtStcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtStcode.ForeColor = System.Drawing.Color.Red
        Me.TxtStcode.Location = New System.Drawing.Point(99, 10)
        Me.TxtStcode.MaxLength = 30
        Me.TxtStcode.Name = "TxtStcode"
        Me.TxtStcode.ReadOnly = True
        Me.TxtStcode.Size = New System.Drawing.Size(119, 20)
        Me.TxtStcode.TabIndex = 0
        Me.TxtStcode.TabStop = False
        '
        'TxtItem
        '
        Me.TxtItem.Location = New System.Drawing.Point(568, 81)
        Me.TxtItem.Name = "TxtItem"
        Me.TxtItem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtItem.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtItem.Properties.DisplayFormat.FormatString = "n"
        Me.TxtItem.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtItem.Properties.EditFormat.FormatString = "n"
        Me.TxtItem.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtItem.Properties.Mask.EditMask = "n"
        Me.TxtItem.Size = New System.Drawing.Size(49, 20)
        Me.TxtItem.TabIndex = 288
        Me.TxtItem.Visible = False
        '
        'LbChkQuan
        '
        Me.LbChkQuan.Location = New System.Drawing.Point(382, 285)
        Me.LbChkQuan.Name = "LbChkQuan"
        Me.LbChkQuan.Size = New System.Drawing.Size(85, 13)
        Me.LbChkQuan.TabIndex = 286
        Me.LbChkQuan.Text = "จำนวนที่นำเข้า : "
        Me.LbChkQuan.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(44, 282)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 285
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(11, 282)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 284
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'LbNumend
        '
        Me.LbNumend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbNumend.Location = New System.Drawing.Point(402, 39)
        Me.LbNumend.Name = "LbNumend"
        Me.LbNumend.Size = New System.Drawing.Size(31, 13)
        Me.LbNumend.TabIndex = 283
        Me.LbNumend.Text = "ถึง"
        Me.LbNumend.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNumend
        '
        Me.TxtNumend.Location = New System.Drawing.Point(439, 36)
        Me.TxtNumend.Name = "TxtNumend"
        Me.TxtNumend.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtNumend.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtNumend.Properties.DisplayFormat.FormatString = "n0"
        Me.TxtNumend.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNumend.Properties.EditFormat.FormatString = "n0"
        Me.TxtNumend.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNumend.Properties.Mask.EditMask = "n0"
        Me.TxtNumend.Size = New System.Drawing.Size(105, 20)
        Me.TxtNumend.TabIndex = 2
        '
        'TxtNumbegin
        '
        Me.TxtNumbegin.Location = New System.Drawing.Point(291, 36)
        Me.TxtNumbegin.Name = "TxtNumbegin"
        Me.TxtNumbegin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtNumbegin.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtNumbegin.Properties.DisplayFormat.FormatString = "n0"
        Me.TxtNumbegin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNumbegin.Properties.EditFormat.FormatString = "n0"
        Me.TxtNumbegin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtNumbegin.Properties.Mask.EditMask = "n0"
        Me.TxtNumbegin.Size = New System.Drawing.Size(105, 20)
        Me.TxtNumbegin.TabIndex = 1
        '
        'TxtSeries
        '
        Me.TxtSeries.Location = New System.Drawing.Point(99, 36)
        Me.TxtSeries.MaxLength = 30
        Me.TxtSeries.Name = "TxtSeries"
        Me.TxtSeries.Size = New System.Drawing.Size(119, 20)
        Me.TxtSeries.TabIndex = 0
        '
        'BtnAddSN
        '
        Me.BtnAddSN.Image = CType(resources.GetObject("BtnAddSN.Image"), System.Drawing.Image)
        Me.BtnAddSN.Location = New System.Drawing.Point(550, 7)
        Me.BtnAddSN.Name = "BtnAddSN"
        Me.BtnAddSN.Size = New System.Drawing.Size(67, 49)
        Me.BtnAddSN.TabIndex = 3
        Me.BtnAddSN.TabStop = False
        Me.BtnAddSN.UseVisualStyleBackColor = True
        '
        'LbNumbegin
        '
        Me.LbNumbegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbNumbegin.Location = New System.Drawing.Point(223, 39)
        Me.LbNumbegin.Name = "LbNumbegin"
        Me.LbNumbegin.Size = New System.Drawing.Size(61, 13)
        Me.LbNumbegin.TabIndex = 4
        Me.LbNumbegin.Text = "ตั้งแต่แลขที่"
        Me.LbNumbegin.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbSeries
        '
        Me.LbSeries.AutoSize = True
        Me.LbSeries.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSeries.Location = New System.Drawing.Point(10, 39)
        Me.LbSeries.Name = "LbSeries"
        Me.LbSeries.Size = New System.Drawing.Size(42, 13)
        Me.LbSeries.TabIndex = 3
        Me.LbSeries.Text = "Series :"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'LbBarcode
        '
        Me.LbBarcode.AutoSize = True
        Me.LbBarcode.Location = New System.Drawing.Point(10, 65)
        Me.LbBarcode.Name = "LbBarcode"
        Me.LbBarcode.Size = New System.Drawing.Size(56, 13)
        Me.LbBarcode.TabIndex = 296
        Me.LbBarcode.Text = "Barcode : "
        '
        'TxtBarcode
        '
        Me.TxtBarcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtBarcode.Location = New System.Drawing.Point(97, 62)
        Me.TxtBarcode.MaxLength = 30
        Me.TxtBarcode.Name = "TxtBarcode"
        Me.TxtBarcode.Size = New System.Drawing.Size(520, 20)
        Me.TxtBarcode.TabIndex = 0
        '
        'Frm_sntempapadd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 404)
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_sntempapadd"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Series Number"
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSNLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtQuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtItem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNumend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNumbegin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbChkStcode As System.Windows.Forms.Label
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TxtSeries As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddSN As System.Windows.Forms.Button
    Friend WithEvents LbNumbegin As System.Windows.Forms.Label
    Friend WithEvents LbSeries As System.Windows.Forms.Label
    Friend WithEvents LbNumend As System.Windows.Forms.Label
    Friend WithEvents TxtNumend As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtNumbegin As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents LbChkQuan As System.Windows.Forms.Label
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtItem As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtQuan As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtStcode As System.Windows.Forms.TextBox
    Friend WithEvents RowNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtStdes As System.Windows.Forms.TextBox
    Friend WithEvents LbStdes As System.Windows.Forms.Label
    Friend WithEvents RpSN As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents SNLocation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSNLocation As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents Stcarditem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtRefdoc As System.Windows.Forms.TextBox
    Friend WithEvents TxtSrcdoc As System.Windows.Forms.TextBox
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbBarcode As System.Windows.Forms.Label
    Friend WithEvents TxtBarcode As System.Windows.Forms.TextBox
End Class
