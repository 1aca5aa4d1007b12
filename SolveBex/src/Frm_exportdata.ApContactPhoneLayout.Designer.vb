Partial Class Frm_exportdata
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_exportdata))
        '
        'GridViewApcontact
        '
        Me.GridViewApcontact.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApcontact.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewApcontact.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApcontact.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewApcontact.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewApcontact.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewApcontact.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcontact.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewApcontact.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApcontact.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcontact.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApcontact.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcontact.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcontact.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApcontact.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewApcontact.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcontact.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcontact.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcontact.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewApcontact.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcontact.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcontact.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcontact.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewApcontact.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApcontact.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcontact.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcontact.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcontact.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewApcontact.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcontact.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewApcontact.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewApcontact.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcontact.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApcontact.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcontact.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcontact.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApcontact.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewApcontact.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApcontact.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApcontact.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewApcontact.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewApcontact.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcontact.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApcontact.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApcontact.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewApcontact.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcontact.Appearance.Row.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.Row.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewApcontact.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewApcontact.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApcontact.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewApcontact.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewApcontact.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn107, Me.GridColumn108, Me.GridColumn109, Me.GridColumn110, Me.GridColumn111, Me.GridColumn112, Me.GridColumn113})
        Me.GridViewApcontact.GridControl = Me.GridControlApcontact
        Me.GridViewApcontact.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewApcontact.Name = "GridViewApcontact"
        Me.GridViewApcontact.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewApcontact.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewApcontact.OptionsCustomization.AllowGroup = False
        Me.GridViewApcontact.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewApcontact.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewApcontact.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewApcontact.OptionsView.ShowGroupPanel = False
        Me.GridViewApcontact.OptionsView.ShowIndicator = False
        Me.GridViewApcontact.PaintStyleName = "Office2003"
        Me.GridViewApcontact.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'GridColumn107
        '
        Me.GridColumn107.Caption = "Apcode"
        Me.GridColumn107.FieldName = "Apcode"
        Me.GridColumn107.Name = "GridColumn107"
        Me.GridColumn107.OptionsColumn.AllowEdit = False
        Me.GridColumn107.OptionsColumn.AllowFocus = False
        Me.GridColumn107.OptionsColumn.ReadOnly = True
        Me.GridColumn107.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn107.OptionsFilter.AllowFilter = False
        Me.GridColumn107.Visible = True
        Me.GridColumn107.VisibleIndex = 0
        Me.GridColumn107.Width = 73
        '
        'GridColumn108
        '
        Me.GridColumn108.Caption = "Apcontacttitle"
        Me.GridColumn108.FieldName = "Apcontacttitle"
        Me.GridColumn108.Name = "GridColumn108"
        Me.GridColumn108.OptionsColumn.AllowEdit = False
        Me.GridColumn108.OptionsColumn.AllowFocus = False
        Me.GridColumn108.OptionsColumn.ReadOnly = True
        Me.GridColumn108.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn108.OptionsFilter.AllowFilter = False
        Me.GridColumn108.Visible = True
        Me.GridColumn108.VisibleIndex = 1
        '
        'GridColumn109
        '
        Me.GridColumn109.Caption = "Apcontactname"
        Me.GridColumn109.FieldName = "Apcontactname"
        Me.GridColumn109.Name = "GridColumn109"
        Me.GridColumn109.OptionsColumn.AllowEdit = False
        Me.GridColumn109.OptionsColumn.AllowFocus = False
        Me.GridColumn109.OptionsColumn.ReadOnly = True
        Me.GridColumn109.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn109.OptionsFilter.AllowFilter = False
        Me.GridColumn109.Visible = True
        Me.GridColumn109.VisibleIndex = 2
        '
        'GridColumn110
        '
        Me.GridColumn110.Caption = "Apcontactposition"
        Me.GridColumn110.FieldName = "Apcontactposition"
        Me.GridColumn110.Name = "GridColumn110"
        Me.GridColumn110.OptionsColumn.AllowEdit = False
        Me.GridColumn110.OptionsColumn.AllowFocus = False
        Me.GridColumn110.OptionsColumn.ReadOnly = True
        Me.GridColumn110.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn110.OptionsFilter.AllowFilter = False
        Me.GridColumn110.Visible = True
        Me.GridColumn110.VisibleIndex = 3
        '
        'GridColumn111
        '
        Me.GridColumn111.Caption = "Apcontactbirthday"
        Me.GridColumn111.FieldName = "Apcontactbirthday"
        Me.GridColumn111.Name = "GridColumn111"
        Me.GridColumn111.OptionsColumn.AllowEdit = False
        Me.GridColumn111.OptionsColumn.AllowFocus = False
        Me.GridColumn111.OptionsColumn.ReadOnly = True
        Me.GridColumn111.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn111.OptionsFilter.AllowFilter = False
        Me.GridColumn111.Visible = True
        Me.GridColumn111.VisibleIndex = 4
        '
        'GridColumn112
        '
        Me.GridColumn112.Caption = "Apcontacttel"
        Me.GridColumn112.FieldName = "Apcontacttel"
        Me.GridColumn112.Name = "GridColumn112"
        Me.GridColumn112.OptionsColumn.AllowEdit = False
        Me.GridColumn112.OptionsColumn.AllowFocus = False
        Me.GridColumn112.OptionsColumn.ReadOnly = True
        Me.GridColumn112.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn112.OptionsFilter.AllowFilter = False
        Me.GridColumn112.Visible = True
        Me.GridColumn112.VisibleIndex = 5
        '
        'GridColumn113
        '
        Me.GridColumn113.Caption = "Apcontactmail"
        Me.GridColumn113.FieldName = "Apcontactmail"
        Me.GridColumn113.Name = "GridColumn113"
        Me.GridColumn113.OptionsColumn.AllowEdit = False
        Me.GridColumn113.OptionsColumn.AllowFocus = False
        Me.GridColumn113.OptionsColumn.ReadOnly = True
        Me.GridColumn113.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn113.OptionsFilter.AllowFilter = False
        Me.GridColumn113.Visible = True
        Me.GridColumn113.VisibleIndex = 6
        '
        'RepositoryItemComboBox21
        '
        Me.RepositoryItemComboBox21.AutoHeight = False
        Me.RepositoryItemComboBox21.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox21.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox21.Name = "RepositoryItemComboBox21"
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage12.Controls.Add(Me.GridControlApgroupcode)
        Me.TabPage12.Location = New System.Drawing.Point(4, 23)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(1727, 673)
        Me.TabPage12.TabIndex = 12
        Me.TabPage12.Text = "Apgroupcode"
        '
        'GridControlApgroupcode
        '
        Me.GridControlApgroupcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlApgroupcode.Location = New System.Drawing.Point(3, 3)
        Me.GridControlApgroupcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlApgroupcode.MainView = Me.GridViewApgroupcode
        Me.GridControlApgroupcode.Name = "GridControlApgroupcode"
        Me.GridControlApgroupcode.Size = New System.Drawing.Size(1721, 667)
        Me.GridControlApgroupcode.TabIndex = 24
        Me.GridControlApgroupcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewApgroupcode})
        '
        'GridViewApgroupcode
        '
        Me.GridViewApgroupcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApgroupcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewApgroupcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApgroupcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewApgroupcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewApgroupcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApgroupcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewApgroupcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewApgroupcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewApgroupcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApgroupcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApgroupcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewApgroupcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewApgroupcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewApgroupcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewApgroupcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewApgroupcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewApgroupcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApgroupcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewApgroupcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApgroupcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewApgroupcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewApgroupcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewApgroupcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewApgroupcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApgroupcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewApgroupcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewApgroupcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewApgroupcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewApgroupcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn114, Me.GridColumn115})
        Me.GridViewApgroupcode.GridControl = Me.GridControlApgroupcode
        Me.GridViewApgroupcode.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewApgroupcode.Name = "GridViewApgroupcode"
        Me.GridViewApgroupcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewApgroupcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewApgroupcode.OptionsCustomization.AllowGroup = False
        Me.GridViewApgroupcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewApgroupcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewApgroupcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewApgroupcode.OptionsView.ShowGroupPanel = False
        Me.GridViewApgroupcode.OptionsView.ShowIndicator = False
        Me.GridViewApgroupcode.PaintStyleName = "Office2003"
        Me.GridViewApgroupcode.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'GridColumn114
        '
        Me.GridColumn114.Caption = "Apgroupcode"
        Me.GridColumn114.FieldName = "Apgroupcode"
        Me.GridColumn114.Name = "GridColumn114"
        Me.GridColumn114.OptionsColumn.AllowEdit = False
        Me.GridColumn114.OptionsColumn.AllowFocus = False
        Me.GridColumn114.OptionsColumn.ReadOnly = True
        Me.GridColumn114.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn114.OptionsFilter.AllowFilter = False
        Me.GridColumn114.Visible = True
        Me.GridColumn114.VisibleIndex = 0
        Me.GridColumn114.Width = 210
        '
        'GridColumn115
        '
        Me.GridColumn115.Caption = "Apgroupdes"
        Me.GridColumn115.FieldName = "Apgroupdes"
        Me.GridColumn115.Name = "GridColumn115"
        Me.GridColumn115.OptionsColumn.AllowEdit = False
        Me.GridColumn115.OptionsColumn.AllowFocus = False
        Me.GridColumn115.OptionsColumn.ReadOnly = True
        Me.GridColumn115.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn115.OptionsFilter.AllowFilter = False
        Me.GridColumn115.Visible = True
        Me.GridColumn115.VisibleIndex = 1
        Me.GridColumn115.Width = 621
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage13.Controls.Add(Me.GridControlApphone)
        Me.TabPage13.Location = New System.Drawing.Point(4, 23)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(1727, 673)
        Me.TabPage13.TabIndex = 13
        Me.TabPage13.Text = "Apphone"
        '
        'GridControlApphone
        '
        Me.GridControlApphone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlApphone.Location = New System.Drawing.Point(3, 3)
        Me.GridControlApphone.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlApphone.MainView = Me.GridViewApphone
        Me.GridControlApphone.Name = "GridControlApphone"
        Me.GridControlApphone.Size = New System.Drawing.Size(1721, 667)
        Me.GridControlApphone.TabIndex = 24
        Me.GridControlApphone.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewApphone})
        '
        'GridViewApphone
        '
        Me.GridViewApphone.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApphone.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApphone.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApphone.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApphone.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewApphone.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApphone.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewApphone.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApphone.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApphone.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewApphone.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewApphone.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewApphone.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApphone.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApphone.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApphone.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApphone.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewApphone.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApphone.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewApphone.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewApphone.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApphone.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApphone.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApphone.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApphone.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewApphone.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApphone.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApphone.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewApphone.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApphone.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApphone.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewApphone.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApphone.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApphone.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApphone.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApphone.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewApphone.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewApphone.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewApphone.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApphone.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApphone.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApphone.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApphone.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewApphone.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApphone.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewApphone.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApphone.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApphone.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.Row.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.Row.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewApphone.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewApphone.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewApphone.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Apcode2, Me.Apphonetype, Me.Apphoneno, Me.Apphoneext})
        Me.GridViewApphone.GridControl = Me.GridControlApphone
        Me.GridViewApphone.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewApphone.Name = "GridViewApphone"
        Me.GridViewApphone.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewApphone.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewApphone.OptionsCustomization.AllowGroup = False
        Me.GridViewApphone.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewApphone.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewApphone.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewApphone.OptionsView.ShowGroupPanel = False
        Me.GridViewApphone.OptionsView.ShowIndicator = False
        Me.GridViewApphone.PaintStyleName = "Office2003"
        Me.GridViewApphone.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'Apcode2
        '
        Me.Apcode2.Caption = "Apcode"
        Me.Apcode2.FieldName = "Apcode"
        Me.Apcode2.Name = "Apcode2"
        Me.Apcode2.OptionsColumn.AllowEdit = False
        Me.Apcode2.OptionsColumn.AllowFocus = False
        Me.Apcode2.OptionsColumn.ReadOnly = True
        Me.Apcode2.OptionsFilter.AllowAutoFilter = False
        Me.Apcode2.OptionsFilter.AllowFilter = False
        Me.Apcode2.Visible = True
        Me.Apcode2.VisibleIndex = 0
        Me.Apcode2.Width = 177
        '
        'Apphonetype
        '
        Me.Apphonetype.Caption = "Apphonetype"
        Me.Apphonetype.FieldName = "Apphonetype"
        Me.Apphonetype.Name = "Apphonetype"
        Me.Apphonetype.OptionsColumn.AllowEdit = False
        Me.Apphonetype.OptionsColumn.AllowFocus = False
        Me.Apphonetype.OptionsColumn.ReadOnly = True
        Me.Apphonetype.OptionsFilter.AllowAutoFilter = False
        Me.Apphonetype.OptionsFilter.AllowFilter = False
        Me.Apphonetype.Visible = True
        Me.Apphonetype.VisibleIndex = 1
        Me.Apphonetype.Width = 251
        '
        'Apphoneno
        '
        Me.Apphoneno.Caption = "Apphoneno"
        Me.Apphoneno.FieldName = "Apphoneno"
        Me.Apphoneno.Name = "Apphoneno"
        Me.Apphoneno.OptionsColumn.AllowEdit = False
        Me.Apphoneno.OptionsColumn.AllowFocus = False
        Me.Apphoneno.OptionsColumn.ReadOnly = True
        Me.Apphoneno.OptionsFilter.AllowAutoFilter = False
        Me.Apphoneno.OptionsFilter.AllowFilter = False
        Me.Apphoneno.Visible = True
        Me.Apphoneno.VisibleIndex = 2
        Me.Apphoneno.Width = 171
        '
        'Apphoneext
        '
        Me.Apphoneext.Caption = "Apphoneext"
        Me.Apphoneext.FieldName = "Apphoneext"
        Me.Apphoneext.Name = "Apphoneext"
        Me.Apphoneext.OptionsColumn.AllowEdit = False
        Me.Apphoneext.OptionsColumn.AllowFocus = False
        Me.Apphoneext.OptionsColumn.ReadOnly = True
        Me.Apphoneext.OptionsFilter.AllowAutoFilter = False
        Me.Apphoneext.OptionsFilter.AllowFilter = False
        Me.Apphoneext.Visible = True
        Me.Apphoneext.VisibleIndex = 3
        Me.Apphoneext.Width = 232
        '
        'ChbAp
        '
        Me.ChbAp.AutoSize = True
        Me.ChbAp.Location = New System.Drawing.Point(284, 40)
        Me.ChbAp.Name = "ChbAp"
        Me.ChbAp.Size = New System.Drawing.Size(96, 17)
        Me.ChbAp.TabIndex = 2
        Me.ChbAp.Text = "ข้อมูลผู้จำหน่าย"
        Me.ChbAp.UseVisualStyleBackColor = True
        '
        'BtnSelect
        '
        Me.BtnSelect.Image = CType(resources.GetObject("BtnSelect.Image"), System.Drawing.Image)
        Me.BtnSelect.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSelect.Location = New System.Drawing.Point(839, 12)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(149, 53)
        Me.BtnSelect.TabIndex = 3
        Me.BtnSelect.Text = "เรียกดูข้อมูลจากฐานข้อมูล"
        Me.BtnSelect.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSelect.UseVisualStyleBackColor = True
        '
        'LbSelectdatatype
        '
        Me.LbSelectdatatype.AutoSize = True
        Me.LbSelectdatatype.Location = New System.Drawing.Point(20, 12)
        Me.LbSelectdatatype.Name = "LbSelectdatatype"
        Me.LbSelectdatatype.Size = New System.Drawing.Size(86, 13)
        Me.LbSelectdatatype.TabIndex = 191
        Me.LbSelectdatatype.Text = "เลือกข้อมูลส่งออก"
        '
        'ChbAr
        '
        Me.ChbAr.AutoSize = True
        Me.ChbAr.Location = New System.Drawing.Point(154, 40)
        Me.ChbAr.Name = "ChbAr"
        Me.ChbAr.Size = New System.Drawing.Size(76, 17)
        Me.ChbAr.TabIndex = 1
        Me.ChbAr.Text = "ข้อมูลลูกค้า"
        Me.ChbAr.UseVisualStyleBackColor = True
        '
        'ChbSt
        '
        Me.ChbSt.AutoSize = True
        Me.ChbSt.Location = New System.Drawing.Point(40, 40)
        Me.ChbSt.Name = "ChbSt"
        Me.ChbSt.Size = New System.Drawing.Size(77, 17)
        Me.ChbSt.TabIndex = 0
        Me.ChbSt.Text = "ข้อมูลสินค้า"
        Me.ChbSt.UseVisualStyleBackColor = True
        '
        'Frm_exportdata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1739, 841)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_exportdata"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ส่งออกข้อมูลไปยังไฟล์ Excel"
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPagehead1.ResumeLayout(False)
        Me.TabPagehead1.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.GridControlStcodemain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewStcodemain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GridControlStcodecount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewStcodecount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.GridControlStgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewStgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.GridControlLocationcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewLocationcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.GridControlArcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.GridControlArcontact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArcontact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.GridControlArgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.GridControlArmember, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArmember, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        CType(Me.GridControlArphone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArphone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        CType(Me.GridControlApcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewApcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpArphonetype, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage11.ResumeLayout(False)
        CType(Me.GridControlApcontact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewApcontact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage12.ResumeLayout(False)
        CType(Me.GridControlApgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewApgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage13.ResumeLayout(False)
        CType(Me.GridControlApphone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewApphone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
