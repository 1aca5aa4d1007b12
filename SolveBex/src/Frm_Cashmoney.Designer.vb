<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_cashmoney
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_cashmoney))
        Me.RpPaytype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RpAccdays = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RpCashmoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.GridControl = New DevExpress.XtraGrid.GridControl
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Paytype = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Part = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Accnumber = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Accdays = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Cashmoney = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Acccode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RpAcccode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.LbDocno = New System.Windows.Forms.Label
        Me.BtnOk = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.BtnQR = New System.Windows.Forms.Button
        Me.LbMode = New System.Windows.Forms.Label
        Me.BtnPayall = New System.Windows.Forms.Button
        Me.LbRemainmoney = New System.Windows.Forms.Label
        Me.TxtRemainmoney = New DevExpress.XtraEditors.CalcEdit
        Me.TxtForname = New System.Windows.Forms.TextBox
        Me.LbTotalcashmoney = New System.Windows.Forms.Label
        Me.TxtTotalcashmoney = New DevExpress.XtraEditors.CalcEdit
        Me.LbTotalremain = New System.Windows.Forms.Label
        Me.TxtTotalremain = New DevExpress.XtraEditors.CalcEdit
        Me.LbPersonname = New System.Windows.Forms.Label
        Me.BtnSeekPerson = New System.Windows.Forms.Button
        Me.LbComments = New System.Windows.Forms.Label
        Me.TxtPersonname = New System.Windows.Forms.TextBox
        Me.TxtPersoncode = New System.Windows.Forms.TextBox
        Me.LbPersoncode = New System.Windows.Forms.Label
        Me.LbDays = New System.Windows.Forms.Label
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit
        Me.BtnRemoveItem = New System.Windows.Forms.Button
        Me.BtnAddItem = New System.Windows.Forms.Button
        Me.TxtComments = New System.Windows.Forms.TextBox
        Me.TxtDocno = New System.Windows.Forms.TextBox
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.RpPaytype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAccdays.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAccdays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCashmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAcccode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtRemainmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalcashmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalremain.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RpPaytype
        '
        Me.RpPaytype.AutoHeight = False
        Me.RpPaytype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpPaytype.Items.AddRange(New Object() {"1 = เงินสด", "2 = บัตรเครดิต", "3 = เช็ค", "4 = เงินโอน", "5 = อื่นๆ"})
        Me.RpPaytype.Name = "RpPaytype"
        Me.RpPaytype.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RpAccdays
        '
        Me.RpAccdays.AutoHeight = False
        Me.RpAccdays.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpAccdays.Name = "RpAccdays"
        Me.RpAccdays.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'RpCashmoney
        '
        Me.RpCashmoney.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.RpCashmoney.AutoHeight = False
        Me.RpCashmoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpCashmoney.DisplayFormat.FormatString = "n2"
        Me.RpCashmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpCashmoney.EditFormat.FormatString = "n2"
        Me.RpCashmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpCashmoney.Name = "RpCashmoney"
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 112)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpAcccode})
        Me.GridControl.Size = New System.Drawing.Size(661, 169)
        Me.GridControl.TabIndex = 6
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Paytype, Me.Part, Me.Accnumber, Me.Accdays, Me.Cashmoney, Me.Acccode})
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
        Me.Item.OptionsColumn.AllowEdit = False
        Me.Item.OptionsColumn.AllowFocus = False
        Me.Item.Width = 100
        '
        'Paytype
        '
        Me.Paytype.Caption = "ชนิดการชำระ"
        Me.Paytype.ColumnEdit = Me.RpPaytype
        Me.Paytype.FieldName = "Paytype"
        Me.Paytype.Name = "Paytype"
        Me.Paytype.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Paytype.OptionsFilter.AllowAutoFilter = False
        Me.Paytype.OptionsFilter.AllowFilter = False
        Me.Paytype.Visible = True
        Me.Paytype.VisibleIndex = 0
        Me.Paytype.Width = 95
        '
        'Part
        '
        Me.Part.Caption = "รายการ"
        Me.Part.FieldName = "Part"
        Me.Part.Name = "Part"
        Me.Part.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Part.OptionsFilter.AllowAutoFilter = False
        Me.Part.OptionsFilter.AllowFilter = False
        Me.Part.Visible = True
        Me.Part.VisibleIndex = 2
        Me.Part.Width = 172
        '
        'Accnumber
        '
        Me.Accnumber.Caption = "เลขที่บัตรเครดิต"
        Me.Accnumber.FieldName = "Accnumber"
        Me.Accnumber.Name = "Accnumber"
        Me.Accnumber.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Accnumber.OptionsFilter.AllowAutoFilter = False
        Me.Accnumber.OptionsFilter.AllowFilter = False
        Me.Accnumber.Visible = True
        Me.Accnumber.VisibleIndex = 3
        Me.Accnumber.Width = 98
        '
        'Accdays
        '
        Me.Accdays.Caption = "ลงวันที่"
        Me.Accdays.ColumnEdit = Me.RpAccdays
        Me.Accdays.FieldName = "Accdays"
        Me.Accdays.Name = "Accdays"
        Me.Accdays.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Accdays.OptionsFilter.AllowAutoFilter = False
        Me.Accdays.OptionsFilter.AllowFilter = False
        Me.Accdays.Visible = True
        Me.Accdays.VisibleIndex = 4
        Me.Accdays.Width = 98
        '
        'Cashmoney
        '
        Me.Cashmoney.Caption = "จำนวนเงิน"
        Me.Cashmoney.ColumnEdit = Me.RpCashmoney
        Me.Cashmoney.DisplayFormat.FormatString = "n2"
        Me.Cashmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Cashmoney.FieldName = "Cashmoney"
        Me.Cashmoney.Name = "Cashmoney"
        Me.Cashmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Cashmoney.OptionsFilter.AllowAutoFilter = False
        Me.Cashmoney.OptionsFilter.AllowFilter = False
        Me.Cashmoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "CashMoney", "")})
        Me.Cashmoney.Visible = True
        Me.Cashmoney.VisibleIndex = 5
        Me.Cashmoney.Width = 106
        '
        'Acccode
        '
        Me.Acccode.Caption = "เลขบัญชี"
        Me.Acccode.ColumnEdit = Me.RpAcccode
        Me.Acccode.FieldName = "Acccode"
        Me.Acccode.Name = "Acccode"
        Me.Acccode.Visible = True
        Me.Acccode.VisibleIndex = 1
        Me.Acccode.Width = 100
        '
        'RpAcccode
        '
        Me.RpAcccode.AutoHeight = False
        Me.RpAcccode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpAcccode.Name = "RpAcccode"
        '
        'LbDocno
        '
        Me.LbDocno.AutoSize = True
        Me.LbDocno.Location = New System.Drawing.Point(13, 11)
        Me.LbDocno.Name = "LbDocno"
        Me.LbDocno.Size = New System.Drawing.Size(66, 13)
        Me.LbDocno.TabIndex = 6
        Me.LbDocno.Text = "เลขที่เอกสาร"
        '
        'BtnOk
        '
        Me.BtnOk.ForeColor = System.Drawing.Color.Black
        Me.BtnOk.Image = CType(resources.GetObject("BtnOk.Image"), System.Drawing.Image)
        Me.BtnOk.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnOk.Location = New System.Drawing.Point(8, 315)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(324, 56)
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
        Me.BtnExit.Location = New System.Drawing.Point(345, 315)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(324, 56)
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
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(685, 408)
        Me.TabControl.TabIndex = 280
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.BtnQR)
        Me.TabPage1.Controls.Add(Me.LbMode)
        Me.TabPage1.Controls.Add(Me.BtnPayall)
        Me.TabPage1.Controls.Add(Me.LbRemainmoney)
        Me.TabPage1.Controls.Add(Me.TxtRemainmoney)
        Me.TabPage1.Controls.Add(Me.TxtForname)
        Me.TabPage1.Controls.Add(Me.LbTotalcashmoney)
        Me.TabPage1.Controls.Add(Me.TxtTotalcashmoney)
        Me.TabPage1.Controls.Add(Me.LbTotalremain)
        Me.TabPage1.Controls.Add(Me.TxtTotalremain)
        Me.TabPage1.Controls.Add(Me.LbPersonname)
        Me.TabPage1.Controls.Add(Me.BtnSeekPerson)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.TxtPersonname)
        Me.TabPage1.Controls.Add(Me.TxtPersoncode)
        Me.TabPage1.Controls.Add(Me.LbPersoncode)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.Controls.Add(Me.BtnExit)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.BtnOk)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(677, 381)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = " ข้อมูลการรับ / จ่ายเงิน  "
        '
        'BtnQR
        '
        Me.BtnQR.Image = CType(resources.GetObject("BtnQR.Image"), System.Drawing.Image)
        Me.BtnQR.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnQR.Location = New System.Drawing.Point(574, 8)
        Me.BtnQR.Name = "BtnQR"
        Me.BtnQR.Size = New System.Drawing.Size(95, 47)
        Me.BtnQR.TabIndex = 313
        Me.BtnQR.TabStop = False
        Me.BtnQR.Text = "QR ชำระเงิน"
        Me.BtnQR.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnQR.UseVisualStyleBackColor = True
        '
        'LbMode
        '
        Me.LbMode.AutoSize = True
        Me.LbMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMode.Location = New System.Drawing.Point(425, 37)
        Me.LbMode.Name = "LbMode"
        Me.LbMode.Size = New System.Drawing.Size(46, 13)
        Me.LbMode.TabIndex = 311
        Me.LbMode.Text = "LbMode"
        Me.LbMode.Visible = False
        '
        'BtnPayall
        '
        Me.BtnPayall.Image = CType(resources.GetObject("BtnPayall.Image"), System.Drawing.Image)
        Me.BtnPayall.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPayall.Location = New System.Drawing.Point(574, 60)
        Me.BtnPayall.Name = "BtnPayall"
        Me.BtnPayall.Size = New System.Drawing.Size(95, 47)
        Me.BtnPayall.TabIndex = 310
        Me.BtnPayall.TabStop = False
        Me.BtnPayall.Text = "ชำระเต็มจำนวน"
        Me.BtnPayall.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPayall.UseVisualStyleBackColor = True
        '
        'LbRemainmoney
        '
        Me.LbRemainmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRemainmoney.Location = New System.Drawing.Point(498, 292)
        Me.LbRemainmoney.Name = "LbRemainmoney"
        Me.LbRemainmoney.Size = New System.Drawing.Size(67, 13)
        Me.LbRemainmoney.TabIndex = 309
        Me.LbRemainmoney.Text = "เงินคงค้าง"
        Me.LbRemainmoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtRemainmoney
        '
        Me.TxtRemainmoney.Location = New System.Drawing.Point(567, 290)
        Me.TxtRemainmoney.Name = "TxtRemainmoney"
        Me.TxtRemainmoney.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.TxtRemainmoney.Properties.Appearance.Options.UseForeColor = True
        Me.TxtRemainmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRemainmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtRemainmoney.Properties.DisplayFormat.FormatString = "n"
        Me.TxtRemainmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRemainmoney.Properties.EditFormat.FormatString = "n"
        Me.TxtRemainmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRemainmoney.Properties.Mask.EditMask = "n"
        Me.TxtRemainmoney.Properties.ReadOnly = True
        Me.TxtRemainmoney.Size = New System.Drawing.Size(102, 20)
        Me.TxtRemainmoney.TabIndex = 308
        '
        'TxtForname
        '
        Me.TxtForname.ForeColor = System.Drawing.Color.Red
        Me.TxtForname.Location = New System.Drawing.Point(292, 35)
        Me.TxtForname.MaxLength = 100
        Me.TxtForname.Name = "TxtForname"
        Me.TxtForname.Size = New System.Drawing.Size(123, 20)
        Me.TxtForname.TabIndex = 307
        Me.TxtForname.TabStop = False
        Me.TxtForname.Visible = False
        '
        'LbTotalcashmoney
        '
        Me.LbTotalcashmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalcashmoney.Location = New System.Drawing.Point(253, 292)
        Me.LbTotalcashmoney.Name = "LbTotalcashmoney"
        Me.LbTotalcashmoney.Size = New System.Drawing.Size(81, 13)
        Me.LbTotalcashmoney.TabIndex = 306
        Me.LbTotalcashmoney.Text = "รวมชำระ"
        Me.LbTotalcashmoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotalcashmoney
        '
        Me.TxtTotalcashmoney.Location = New System.Drawing.Point(345, 289)
        Me.TxtTotalcashmoney.Name = "TxtTotalcashmoney"
        Me.TxtTotalcashmoney.Properties.Appearance.ForeColor = System.Drawing.Color.Green
        Me.TxtTotalcashmoney.Properties.Appearance.Options.UseForeColor = True
        Me.TxtTotalcashmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalcashmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotalcashmoney.Properties.DisplayFormat.FormatString = "n"
        Me.TxtTotalcashmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalcashmoney.Properties.EditFormat.FormatString = "n"
        Me.TxtTotalcashmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalcashmoney.Properties.Mask.EditMask = "n"
        Me.TxtTotalcashmoney.Properties.ReadOnly = True
        Me.TxtTotalcashmoney.Size = New System.Drawing.Size(105, 20)
        Me.TxtTotalcashmoney.TabIndex = 305
        '
        'LbTotalremain
        '
        Me.LbTotalremain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalremain.Location = New System.Drawing.Point(74, 292)
        Me.LbTotalremain.Name = "LbTotalremain"
        Me.LbTotalremain.Size = New System.Drawing.Size(62, 13)
        Me.LbTotalremain.TabIndex = 304
        Me.LbTotalremain.Text = "รวมทั้งสิ้น"
        Me.LbTotalremain.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotalremain
        '
        Me.TxtTotalremain.Location = New System.Drawing.Point(142, 289)
        Me.TxtTotalremain.Name = "TxtTotalremain"
        Me.TxtTotalremain.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.TxtTotalremain.Properties.Appearance.Options.UseForeColor = True
        Me.TxtTotalremain.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalremain.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotalremain.Properties.DisplayFormat.FormatString = "n"
        Me.TxtTotalremain.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalremain.Properties.EditFormat.FormatString = "n"
        Me.TxtTotalremain.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalremain.Properties.Mask.EditMask = "n"
        Me.TxtTotalremain.Properties.ReadOnly = True
        Me.TxtTotalremain.Size = New System.Drawing.Size(105, 20)
        Me.TxtTotalremain.TabIndex = 2
        '
        'LbPersonname
        '
        Me.LbPersonname.AutoSize = True
        Me.LbPersonname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonname.Location = New System.Drawing.Point(13, 63)
        Me.LbPersonname.Name = "LbPersonname"
        Me.LbPersonname.Size = New System.Drawing.Size(20, 13)
        Me.LbPersonname.TabIndex = 302
        Me.LbPersonname.Text = "ชื่อ"
        '
        'BtnSeekPerson
        '
        Me.BtnSeekPerson.Image = CType(resources.GetObject("BtnSeekPerson.Image"), System.Drawing.Image)
        Me.BtnSeekPerson.Location = New System.Drawing.Point(223, 32)
        Me.BtnSeekPerson.Name = "BtnSeekPerson"
        Me.BtnSeekPerson.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekPerson.TabIndex = 301
        Me.BtnSeekPerson.TabStop = False
        Me.BtnSeekPerson.UseVisualStyleBackColor = True
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Location = New System.Drawing.Point(13, 89)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(55, 13)
        Me.LbComments.TabIndex = 300
        Me.LbComments.Text = "หมายเหตุ "
        '
        'TxtPersonname
        '
        Me.TxtPersonname.Location = New System.Drawing.Point(94, 60)
        Me.TxtPersonname.MaxLength = 100
        Me.TxtPersonname.Name = "TxtPersonname"
        Me.TxtPersonname.Size = New System.Drawing.Size(474, 20)
        Me.TxtPersonname.TabIndex = 4
        Me.TxtPersonname.TabStop = False
        '
        'TxtPersoncode
        '
        Me.TxtPersoncode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPersoncode.Location = New System.Drawing.Point(94, 34)
        Me.TxtPersoncode.MaxLength = 30
        Me.TxtPersoncode.Name = "TxtPersoncode"
        Me.TxtPersoncode.Size = New System.Drawing.Size(123, 20)
        Me.TxtPersoncode.TabIndex = 3
        Me.TxtPersoncode.TabStop = False
        '
        'LbPersoncode
        '
        Me.LbPersoncode.AutoSize = True
        Me.LbPersoncode.Location = New System.Drawing.Point(13, 37)
        Me.LbPersoncode.Name = "LbPersoncode"
        Me.LbPersoncode.Size = New System.Drawing.Size(64, 13)
        Me.LbPersoncode.TabIndex = 297
        Me.LbPersoncode.Text = "รหัสผู้รับเงิน"
        '
        'LbDays
        '
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(258, 11)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(28, 13)
        Me.LbDays.TabIndex = 296
        Me.LbDays.Text = "วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(292, 8)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDays.Properties.ReadOnly = True
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(123, 20)
        Me.TxtDays.TabIndex = 1
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(41, 287)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 294
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(8, 287)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 293
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(94, 86)
        Me.TxtComments.MaxLength = 255
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(474, 20)
        Me.TxtComments.TabIndex = 5
        Me.TxtComments.TabStop = False
        '
        'TxtDocno
        '
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.ForeColor = System.Drawing.Color.Red
        Me.TxtDocno.Location = New System.Drawing.Point(94, 8)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.ReadOnly = True
        Me.TxtDocno.Size = New System.Drawing.Size(123, 20)
        Me.TxtDocno.TabIndex = 0
        Me.TxtDocno.TabStop = False
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_cashmoney
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(685, 408)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_cashmoney"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "บันทึกการเงิน"
        CType(Me.RpPaytype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAccdays.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAccdays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCashmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAcccode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtRemainmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalcashmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalremain.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Paytype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Part As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbDocno As System.Windows.Forms.Label
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TxtDocno As System.Windows.Forms.TextBox
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents Accnumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Accdays As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cashmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbDays As System.Windows.Forms.Label
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents TxtPersonname As System.Windows.Forms.TextBox
    Friend WithEvents TxtPersoncode As System.Windows.Forms.TextBox
    Friend WithEvents LbPersoncode As System.Windows.Forms.Label
    Friend WithEvents LbPersonname As System.Windows.Forms.Label
    Friend WithEvents BtnSeekPerson As System.Windows.Forms.Button
    Friend WithEvents LbTotalremain As System.Windows.Forms.Label
    Friend WithEvents TxtTotalremain As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalcashmoney As System.Windows.Forms.Label
    Friend WithEvents TxtTotalcashmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtForname As System.Windows.Forms.TextBox
    Friend WithEvents RpPaytype As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RpAccdays As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RpCashmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents LbRemainmoney As System.Windows.Forms.Label
    Friend WithEvents TxtRemainmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents BtnPayall As System.Windows.Forms.Button
    Friend WithEvents Acccode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpAcccode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents LbMode As System.Windows.Forms.Label
    Friend WithEvents BtnQR As System.Windows.Forms.Button
End Class
