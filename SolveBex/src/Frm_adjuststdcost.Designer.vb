<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_adjuststdcost
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_adjuststdcost))
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stcount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Oldstdcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Adjstdcost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RpDeposit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ChkFixprice = New System.Windows.Forms.CheckBox()
        Me.ComboStdcost = New System.Windows.Forms.ComboBox()
        Me.LbStdcost = New System.Windows.Forms.Label()
        Me.TxtStcodeend = New System.Windows.Forms.TextBox()
        Me.LbStcodeend = New System.Windows.Forms.Label()
        Me.BtnSeekend = New System.Windows.Forms.Button()
        Me.TxtStcodebegin = New System.Windows.Forms.TextBox()
        Me.LbStcodebegin = New System.Windows.Forms.Label()
        Me.BtnSeekbegin = New System.Windows.Forms.Button()
        Me.ComboAdjprice = New System.Windows.Forms.ComboBox()
        Me.LbAdjprice = New System.Windows.Forms.Label()
        Me.ComboStgroupcode = New System.Windows.Forms.ComboBox()
        Me.LbStgroupcode = New System.Windows.Forms.Label()
        Me.BtnRefreshstgroup = New System.Windows.Forms.Button()
        Me.TxtAdjmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbAdjmoney = New System.Windows.Forms.Label()
        Me.TxtAdjpercent = New DevExpress.XtraEditors.CalcEdit()
        Me.LbAdjpercent = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.BtnCalc = New System.Windows.Forms.Button()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekstcode = New System.Windows.Forms.Button()
        Me.TxtSeekstcode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekstcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekstcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.StcodeSeek = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.StdesSeek = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDeposit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAdjmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAdjpercent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekstcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekstcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.TabControl.TabIndex = 3
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.ChkFixprice)
        Me.TabPage1.Controls.Add(Me.ComboStdcost)
        Me.TabPage1.Controls.Add(Me.LbStdcost)
        Me.TabPage1.Controls.Add(Me.TxtStcodeend)
        Me.TabPage1.Controls.Add(Me.LbStcodeend)
        Me.TabPage1.Controls.Add(Me.BtnSeekend)
        Me.TabPage1.Controls.Add(Me.TxtStcodebegin)
        Me.TabPage1.Controls.Add(Me.LbStcodebegin)
        Me.TabPage1.Controls.Add(Me.BtnSeekbegin)
        Me.TabPage1.Controls.Add(Me.ComboAdjprice)
        Me.TabPage1.Controls.Add(Me.LbAdjprice)
        Me.TabPage1.Controls.Add(Me.ComboStgroupcode)
        Me.TabPage1.Controls.Add(Me.LbStgroupcode)
        Me.TabPage1.Controls.Add(Me.BtnRefreshstgroup)
        Me.TabPage1.Controls.Add(Me.TxtAdjmoney)
        Me.TabPage1.Controls.Add(Me.LbAdjmoney)
        Me.TabPage1.Controls.Add(Me.TxtAdjpercent)
        Me.TabPage1.Controls.Add(Me.LbAdjpercent)
        Me.TabPage1.Controls.Add(Me.ProgressBar)
        Me.TabPage1.Controls.Add(Me.BtnCalc)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ปรับปรุงราคาต้นทุนสินค้า"
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(13, 91)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.RpDeposit})
        Me.GridControl.Size = New System.Drawing.Size(975, 671)
        Me.GridControl.TabIndex = 368
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView, Me.GridView3})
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stcode, Me.Stdes, Me.Stcount, Me.Oldstdcost, Me.Adjstdcost})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.EnableAppearanceOddRow = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.OptionsView.ShowIndicator = False
        Me.GridView.PaintStyleName = "Office2003"
        '
        'Stcode
        '
        Me.Stcode.Caption = "รหัสสินค้า"
        Me.Stcode.FieldName = "Stcode"
        Me.Stcode.Name = "Stcode"
        Me.Stcode.OptionsColumn.AllowEdit = False
        Me.Stcode.OptionsColumn.AllowFocus = False
        Me.Stcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stcode.OptionsFilter.AllowAutoFilter = False
        Me.Stcode.OptionsFilter.AllowFilter = False
        Me.Stcode.Visible = True
        Me.Stcode.VisibleIndex = 0
        Me.Stcode.Width = 194
        '
        'Stdes
        '
        Me.Stdes.Caption = "รายละเอียด"
        Me.Stdes.FieldName = "Stdes"
        Me.Stdes.Name = "Stdes"
        Me.Stdes.OptionsColumn.AllowEdit = False
        Me.Stdes.OptionsColumn.AllowFocus = False
        Me.Stdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stdes.OptionsFilter.AllowAutoFilter = False
        Me.Stdes.OptionsFilter.AllowFilter = False
        Me.Stdes.Visible = True
        Me.Stdes.VisibleIndex = 1
        Me.Stdes.Width = 369
        '
        'Stcount
        '
        Me.Stcount.Caption = "หน่วยนับ"
        Me.Stcount.FieldName = "Stcount"
        Me.Stcount.Name = "Stcount"
        Me.Stcount.OptionsColumn.AllowEdit = False
        Me.Stcount.OptionsColumn.AllowFocus = False
        Me.Stcount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stcount.OptionsFilter.AllowAutoFilter = False
        Me.Stcount.OptionsFilter.AllowFilter = False
        Me.Stcount.Visible = True
        Me.Stcount.VisibleIndex = 2
        Me.Stcount.Width = 97
        '
        'Oldstdcost
        '
        Me.Oldstdcost.Caption = "ราคาต้นทุน เดิม"
        Me.Oldstdcost.DisplayFormat.FormatString = "n2"
        Me.Oldstdcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Oldstdcost.FieldName = "Oldstdcost"
        Me.Oldstdcost.Name = "Oldstdcost"
        Me.Oldstdcost.OptionsColumn.AllowEdit = False
        Me.Oldstdcost.OptionsColumn.AllowFocus = False
        Me.Oldstdcost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Oldstdcost.OptionsFilter.AllowAutoFilter = False
        Me.Oldstdcost.OptionsFilter.AllowFilter = False
        Me.Oldstdcost.Visible = True
        Me.Oldstdcost.VisibleIndex = 3
        Me.Oldstdcost.Width = 152
        '
        'Adjstdcost
        '
        Me.Adjstdcost.Caption = "ราคาต้นทุน เปลี่ยน"
        Me.Adjstdcost.DisplayFormat.FormatString = "n2"
        Me.Adjstdcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Adjstdcost.FieldName = "Adjstdcost"
        Me.Adjstdcost.Name = "Adjstdcost"
        Me.Adjstdcost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Adjstdcost.OptionsFilter.AllowAutoFilter = False
        Me.Adjstdcost.OptionsFilter.AllowFilter = False
        Me.Adjstdcost.Visible = True
        Me.Adjstdcost.VisibleIndex = 4
        Me.Adjstdcost.Width = 161
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'RpDeposit
        '
        Me.RpDeposit.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpDeposit.AutoHeight = False
        Me.RpDeposit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpDeposit.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.RpDeposit.DisplayFormat.FormatString = "n2"
        Me.RpDeposit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpDeposit.EditFormat.FormatString = "n2"
        Me.RpDeposit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpDeposit.Mask.EditMask = "n2"
        Me.RpDeposit.Name = "RpDeposit"
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GridControl
        Me.GridView3.Name = "GridView3"
        '
        'ChkFixprice
        '
        Me.ChkFixprice.AutoSize = True
        Me.ChkFixprice.Location = New System.Drawing.Point(656, 67)
        Me.ChkFixprice.Name = "ChkFixprice"
        Me.ChkFixprice.Size = New System.Drawing.Size(159, 17)
        Me.ChkFixprice.TabIndex = 367
        Me.ChkFixprice.Text = "ปรับราคาเป็นจำนวนเงินคงที่"
        Me.ChkFixprice.UseVisualStyleBackColor = True
        '
        'ComboStdcost
        '
        Me.ComboStdcost.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStdcost.Enabled = False
        Me.ComboStdcost.FormattingEnabled = True
        Me.ComboStdcost.Items.AddRange(New Object() {"1 = ต้นทุนมาคราฐาน"})
        Me.ComboStdcost.Location = New System.Drawing.Point(746, 12)
        Me.ComboStdcost.Name = "ComboStdcost"
        Me.ComboStdcost.Size = New System.Drawing.Size(133, 21)
        Me.ComboStdcost.TabIndex = 5
        Me.ComboStdcost.Visible = False
        '
        'LbStdcost
        '
        Me.LbStdcost.AutoSize = True
        Me.LbStdcost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStdcost.Location = New System.Drawing.Point(653, 15)
        Me.LbStdcost.Name = "LbStdcost"
        Me.LbStdcost.Size = New System.Drawing.Size(59, 13)
        Me.LbStdcost.TabIndex = 364
        Me.LbStdcost.Text = "ชนิดต้นทุน"
        Me.LbStdcost.Visible = False
        '
        'TxtStcodeend
        '
        Me.TxtStcodeend.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtStcodeend.Location = New System.Drawing.Point(430, 39)
        Me.TxtStcodeend.MaxLength = 30
        Me.TxtStcodeend.Name = "TxtStcodeend"
        Me.TxtStcodeend.Size = New System.Drawing.Size(159, 20)
        Me.TxtStcodeend.TabIndex = 3
        '
        'LbStcodeend
        '
        Me.LbStcodeend.AutoSize = True
        Me.LbStcodeend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcodeend.Location = New System.Drawing.Point(319, 42)
        Me.LbStcodeend.Name = "LbStcodeend"
        Me.LbStcodeend.Size = New System.Drawing.Size(38, 13)
        Me.LbStcodeend.TabIndex = 362
        Me.LbStcodeend.Text = "ถึงรหัส"
        '
        'BtnSeekend
        '
        Me.BtnSeekend.Image = CType(resources.GetObject("BtnSeekend.Image"), System.Drawing.Image)
        Me.BtnSeekend.Location = New System.Drawing.Point(595, 39)
        Me.BtnSeekend.Name = "BtnSeekend"
        Me.BtnSeekend.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekend.TabIndex = 361
        Me.BtnSeekend.TabStop = False
        Me.BtnSeekend.UseVisualStyleBackColor = True
        '
        'TxtStcodebegin
        '
        Me.TxtStcodebegin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtStcodebegin.Location = New System.Drawing.Point(121, 39)
        Me.TxtStcodebegin.MaxLength = 30
        Me.TxtStcodebegin.Name = "TxtStcodebegin"
        Me.TxtStcodebegin.Size = New System.Drawing.Size(137, 20)
        Me.TxtStcodebegin.TabIndex = 2
        '
        'LbStcodebegin
        '
        Me.LbStcodebegin.AutoSize = True
        Me.LbStcodebegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStcodebegin.Location = New System.Drawing.Point(10, 42)
        Me.LbStcodebegin.Name = "LbStcodebegin"
        Me.LbStcodebegin.Size = New System.Drawing.Size(52, 13)
        Me.LbStcodebegin.TabIndex = 359
        Me.LbStcodebegin.Text = "รหัสสินค้า"
        '
        'BtnSeekbegin
        '
        Me.BtnSeekbegin.Image = CType(resources.GetObject("BtnSeekbegin.Image"), System.Drawing.Image)
        Me.BtnSeekbegin.Location = New System.Drawing.Point(264, 37)
        Me.BtnSeekbegin.Name = "BtnSeekbegin"
        Me.BtnSeekbegin.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekbegin.TabIndex = 358
        Me.BtnSeekbegin.TabStop = False
        Me.BtnSeekbegin.UseVisualStyleBackColor = True
        '
        'ComboAdjprice
        '
        Me.ComboAdjprice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAdjprice.FormattingEnabled = True
        Me.ComboAdjprice.Items.AddRange(New Object() {"U = เพิ่มราคาต้นทุน", "R = ลดราคาต้นทุน"})
        Me.ComboAdjprice.Location = New System.Drawing.Point(121, 12)
        Me.ComboAdjprice.Name = "ComboAdjprice"
        Me.ComboAdjprice.Size = New System.Drawing.Size(170, 21)
        Me.ComboAdjprice.TabIndex = 0
        '
        'LbAdjprice
        '
        Me.LbAdjprice.AutoSize = True
        Me.LbAdjprice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAdjprice.Location = New System.Drawing.Point(10, 15)
        Me.LbAdjprice.Name = "LbAdjprice"
        Me.LbAdjprice.Size = New System.Drawing.Size(105, 13)
        Me.LbAdjprice.TabIndex = 356
        Me.LbAdjprice.Text = "ประเภทการปรับราคา"
        '
        'ComboStgroupcode
        '
        Me.ComboStgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStgroupcode.FormattingEnabled = True
        Me.ComboStgroupcode.Location = New System.Drawing.Point(430, 12)
        Me.ComboStgroupcode.Name = "ComboStgroupcode"
        Me.ComboStgroupcode.Size = New System.Drawing.Size(159, 21)
        Me.ComboStgroupcode.TabIndex = 1
        '
        'LbStgroupcode
        '
        Me.LbStgroupcode.AutoSize = True
        Me.LbStgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStgroupcode.Location = New System.Drawing.Point(319, 15)
        Me.LbStgroupcode.Name = "LbStgroupcode"
        Me.LbStgroupcode.Size = New System.Drawing.Size(53, 13)
        Me.LbStgroupcode.TabIndex = 353
        Me.LbStgroupcode.Text = "กลุ่มสินค้า"
        '
        'BtnRefreshstgroup
        '
        Me.BtnRefreshstgroup.Image = CType(resources.GetObject("BtnRefreshstgroup.Image"), System.Drawing.Image)
        Me.BtnRefreshstgroup.Location = New System.Drawing.Point(595, 12)
        Me.BtnRefreshstgroup.Name = "BtnRefreshstgroup"
        Me.BtnRefreshstgroup.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefreshstgroup.TabIndex = 354
        Me.BtnRefreshstgroup.TabStop = False
        Me.BtnRefreshstgroup.UseVisualStyleBackColor = True
        '
        'TxtAdjmoney
        '
        Me.TxtAdjmoney.Location = New System.Drawing.Point(430, 65)
        Me.TxtAdjmoney.Name = "TxtAdjmoney"
        Me.TxtAdjmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtAdjmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtAdjmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtAdjmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAdjmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtAdjmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAdjmoney.Properties.Mask.EditMask = "n2"
        Me.TxtAdjmoney.Size = New System.Drawing.Size(159, 20)
        Me.TxtAdjmoney.TabIndex = 7
        '
        'LbAdjmoney
        '
        Me.LbAdjmoney.AutoSize = True
        Me.LbAdjmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAdjmoney.Location = New System.Drawing.Point(319, 68)
        Me.LbAdjmoney.Name = "LbAdjmoney"
        Me.LbAdjmoney.Size = New System.Drawing.Size(88, 13)
        Me.LbAdjmoney.TabIndex = 351
        Me.LbAdjmoney.Text = "ปรับราคาเป็นเงิน"
        Me.LbAdjmoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtAdjpercent
        '
        Me.TxtAdjpercent.Location = New System.Drawing.Point(121, 65)
        Me.TxtAdjpercent.Name = "TxtAdjpercent"
        Me.TxtAdjpercent.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtAdjpercent.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtAdjpercent.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtAdjpercent.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAdjpercent.Properties.EditFormat.FormatString = "n2"
        Me.TxtAdjpercent.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAdjpercent.Properties.Mask.EditMask = "n2"
        Me.TxtAdjpercent.Size = New System.Drawing.Size(170, 20)
        Me.TxtAdjpercent.TabIndex = 6
        '
        'LbAdjpercent
        '
        Me.LbAdjpercent.AutoSize = True
        Me.LbAdjpercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAdjpercent.Location = New System.Drawing.Point(10, 68)
        Me.LbAdjpercent.Name = "LbAdjpercent"
        Me.LbAdjpercent.Size = New System.Drawing.Size(81, 13)
        Me.LbAdjpercent.TabIndex = 350
        Me.LbAdjpercent.Text = "ปรับราคาเป็น %"
        Me.LbAdjpercent.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(13, 768)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(975, 12)
        Me.ProgressBar.TabIndex = 4
        '
        'BtnCalc
        '
        Me.BtnCalc.Image = CType(resources.GetObject("BtnCalc.Image"), System.Drawing.Image)
        Me.BtnCalc.Location = New System.Drawing.Point(897, 8)
        Me.BtnCalc.Name = "BtnCalc"
        Me.BtnCalc.Size = New System.Drawing.Size(91, 73)
        Me.BtnCalc.TabIndex = 8
        Me.BtnCalc.TabStop = False
        Me.BtnCalc.UseVisualStyleBackColor = True
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "view.png")
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripClear, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1739, 31)
        Me.ToolStrip.TabIndex = 2
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'ToolStripSave
        '
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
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
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripExit.Text = "ออก (F9)"
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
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
        Me.TabControlFHD.TabIndex = 10
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekstcode)
        Me.TabPage4.Controls.Add(Me.TxtSeekstcode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekstcode)
        Me.TabPage4.ImageIndex = 1
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(727, 783)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "ค้นหาข้อมูล"
        '
        'LbSeektopic
        '
        Me.LbSeektopic.AutoSize = True
        Me.LbSeektopic.Location = New System.Drawing.Point(7, 17)
        Me.LbSeektopic.Name = "LbSeektopic"
        Me.LbSeektopic.Size = New System.Drawing.Size(131, 13)
        Me.LbSeektopic.TabIndex = 117
        Me.LbSeektopic.Text = "รายละเอียดที่ต้องการค้นหา"
        '
        'BtnSeekstcode
        '
        Me.BtnSeekstcode.Image = CType(resources.GetObject("BtnSeekstcode.Image"), System.Drawing.Image)
        Me.BtnSeekstcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekstcode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekstcode.Name = "BtnSeekstcode"
        Me.BtnSeekstcode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekstcode.TabIndex = 116
        Me.BtnSeekstcode.Text = "ค้น (F7)"
        Me.BtnSeekstcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekstcode.UseVisualStyleBackColor = True
        '
        'TxtSeekstcode
        '
        Me.TxtSeekstcode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekstcode.MaxLength = 200
        Me.TxtSeekstcode.Name = "TxtSeekstcode"
        Me.TxtSeekstcode.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekstcode.TabIndex = 115
        '
        'GridControlSeekstcode
        '
        Me.GridControlSeekstcode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekstcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekstcode.MainView = Me.GridViewSeekstcode
        Me.GridControlSeekstcode.Name = "GridControlSeekstcode"
        Me.GridControlSeekstcode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekstcode.TabIndex = 114
        Me.GridControlSeekstcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekstcode})
        '
        'GridViewSeekstcode
        '
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekstcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekstcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekstcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekstcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekstcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekstcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekstcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekstcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.StcodeSeek, Me.StdesSeek})
        Me.GridViewSeekstcode.GridControl = Me.GridControlSeekstcode
        Me.GridViewSeekstcode.Name = "GridViewSeekstcode"
        Me.GridViewSeekstcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekstcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekstcode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekstcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekstcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekstcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekstcode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekstcode.OptionsView.ShowIndicator = False
        Me.GridViewSeekstcode.PaintStyleName = "Office2003"
        '
        'StcodeSeek
        '
        Me.StcodeSeek.Caption = "รหัสสินค้า"
        Me.StcodeSeek.FieldName = "Stcode"
        Me.StcodeSeek.Name = "StcodeSeek"
        Me.StcodeSeek.OptionsColumn.AllowEdit = False
        Me.StcodeSeek.OptionsColumn.AllowFocus = False
        Me.StcodeSeek.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.StcodeSeek.OptionsFilter.AllowAutoFilter = False
        Me.StcodeSeek.OptionsFilter.AllowFilter = False
        Me.StcodeSeek.Visible = True
        Me.StcodeSeek.VisibleIndex = 0
        Me.StcodeSeek.Width = 140
        '
        'StdesSeek
        '
        Me.StdesSeek.Caption = "รายละเอียด"
        Me.StdesSeek.FieldName = "Stdes"
        Me.StdesSeek.Name = "StdesSeek"
        Me.StdesSeek.OptionsColumn.AllowEdit = False
        Me.StdesSeek.OptionsColumn.AllowFocus = False
        Me.StdesSeek.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.StdesSeek.OptionsFilter.AllowAutoFilter = False
        Me.StdesSeek.OptionsFilter.AllowFilter = False
        Me.StdesSeek.Visible = True
        Me.StdesSeek.VisibleIndex = 1
        Me.StdesSeek.Width = 564
        '
        'BtnCleartext
        '
        Me.BtnCleartext.Image = CType(resources.GetObject("BtnCleartext.Image"), System.Drawing.Image)
        Me.BtnCleartext.Location = New System.Drawing.Point(613, 12)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 127
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
        '
        'Frm_adjuststdcost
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
        Me.Name = "Frm_adjuststdcost"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการปรับปรุงราคาต้นทุนมาตราฐานสินค้า"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDeposit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAdjmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAdjpercent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekstcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekstcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ChkFixprice As System.Windows.Forms.CheckBox
    Friend WithEvents ComboStdcost As System.Windows.Forms.ComboBox
    Friend WithEvents LbStdcost As System.Windows.Forms.Label
    Friend WithEvents TxtStcodeend As System.Windows.Forms.TextBox
    Friend WithEvents LbStcodeend As System.Windows.Forms.Label
    Friend WithEvents BtnSeekend As System.Windows.Forms.Button
    Friend WithEvents TxtStcodebegin As System.Windows.Forms.TextBox
    Friend WithEvents LbStcodebegin As System.Windows.Forms.Label
    Friend WithEvents BtnSeekbegin As System.Windows.Forms.Button
    Friend WithEvents ComboAdjprice As System.Windows.Forms.ComboBox
    Friend WithEvents LbAdjprice As System.Windows.Forms.Label
    Friend WithEvents ComboStgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents LbStgroupcode As System.Windows.Forms.Label
    Friend WithEvents BtnRefreshstgroup As System.Windows.Forms.Button
    Friend WithEvents TxtAdjmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbAdjmoney As System.Windows.Forms.Label
    Friend WithEvents TxtAdjpercent As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbAdjpercent As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents BtnCalc As System.Windows.Forms.Button
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Stcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stcount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Oldstdcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Adjstdcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RpDeposit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekstcode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekstcode As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekstcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekstcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents StcodeSeek As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StdesSeek As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
End Class
