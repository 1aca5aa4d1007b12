Partial Class Frm_importdata
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.RepositoryItemComboBox17.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox17.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox17.Name = "RepositoryItemComboBox17"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage8.Controls.Add(Me.GridControlArmember)
        Me.TabPage8.Location = New System.Drawing.Point(4, 23)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(1727, 643)
        Me.TabPage8.TabIndex = 8
        Me.TabPage8.Text = "Armember"
        '
        'GridControlArmember
        '
        Me.GridControlArmember.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlArmember.Location = New System.Drawing.Point(3, 3)
        Me.GridControlArmember.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlArmember.MainView = Me.GridViewArmember
        Me.GridControlArmember.Name = "GridControlArmember"
        Me.GridControlArmember.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox18})
        Me.GridControlArmember.Size = New System.Drawing.Size(1721, 637)
        Me.GridControlArmember.TabIndex = 25
        Me.GridControlArmember.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewArmember})
        '
        'GridViewArmember
        '
        Me.GridViewArmember.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArmember.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArmember.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArmember.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArmember.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewArmember.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArmember.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewArmember.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArmember.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArmember.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewArmember.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewArmember.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewArmember.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArmember.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArmember.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArmember.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArmember.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewArmember.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArmember.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewArmember.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewArmember.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewArmember.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewArmember.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArmember.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArmember.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArmember.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArmember.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArmember.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewArmember.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArmember.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArmember.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewArmember.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArmember.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArmember.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewArmember.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArmember.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArmember.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArmember.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArmember.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewArmember.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewArmember.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewArmember.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArmember.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArmember.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArmember.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArmember.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewArmember.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArmember.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArmember.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArmember.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewArmember.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArmember.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArmember.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewArmember.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewArmember.Appearance.Row.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.Row.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewArmember.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewArmember.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArmember.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewArmember.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewArmember.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArmember.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewArmember.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn71, Me.GridColumn72, Me.GridColumn73, Me.GridColumn74, Me.GridColumn75, Me.GridColumn76, Me.GridColumn77, Me.GridColumn78, Me.GridColumn79, Me.GridColumn80})
        Me.GridViewArmember.GridControl = Me.GridControlArmember
        Me.GridViewArmember.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewArmember.Name = "GridViewArmember"
        Me.GridViewArmember.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewArmember.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewArmember.OptionsCustomization.AllowGroup = False
        Me.GridViewArmember.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewArmember.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewArmember.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewArmember.OptionsView.ShowGroupPanel = False
        Me.GridViewArmember.OptionsView.ShowIndicator = False
        Me.GridViewArmember.PaintStyleName = "Office2003"
        Me.GridViewArmember.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'GridColumn71
        '
        Me.GridColumn71.Caption = "Arcode"
        Me.GridColumn71.FieldName = "Arcode"
        Me.GridColumn71.Name = "GridColumn71"
        Me.GridColumn71.OptionsColumn.AllowEdit = False
        Me.GridColumn71.OptionsColumn.AllowFocus = False
        Me.GridColumn71.OptionsColumn.ReadOnly = True
        Me.GridColumn71.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn71.OptionsFilter.AllowFilter = False
        Me.GridColumn71.Visible = True
        Me.GridColumn71.VisibleIndex = 0
        Me.GridColumn71.Width = 73
        '
        'GridColumn72
        '
        Me.GridColumn72.Caption = "Memberbeginday"
        Me.GridColumn72.FieldName = "Memberbeginday"
        Me.GridColumn72.Name = "GridColumn72"
        Me.GridColumn72.OptionsColumn.AllowEdit = False
        Me.GridColumn72.OptionsColumn.AllowFocus = False
        Me.GridColumn72.OptionsColumn.ReadOnly = True
        Me.GridColumn72.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn72.OptionsFilter.AllowFilter = False
        Me.GridColumn72.Visible = True
        Me.GridColumn72.VisibleIndex = 1
        '
        'GridColumn73
        '
        Me.GridColumn73.Caption = "Memberendday"
        Me.GridColumn73.FieldName = "Memberendday"
        Me.GridColumn73.Name = "GridColumn73"
        Me.GridColumn73.OptionsColumn.AllowEdit = False
        Me.GridColumn73.OptionsColumn.AllowFocus = False
        Me.GridColumn73.OptionsColumn.ReadOnly = True
        Me.GridColumn73.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn73.OptionsFilter.AllowFilter = False
        Me.GridColumn73.Visible = True
        Me.GridColumn73.VisibleIndex = 2
        '
        'GridColumn74
        '
        Me.GridColumn74.Caption = "Keepscore"
        Me.GridColumn74.FieldName = "Keepscore"
        Me.GridColumn74.Name = "GridColumn74"
        Me.GridColumn74.OptionsColumn.AllowEdit = False
        Me.GridColumn74.OptionsColumn.AllowFocus = False
        Me.GridColumn74.OptionsColumn.ReadOnly = True
        Me.GridColumn74.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn74.OptionsFilter.AllowFilter = False
        Me.GridColumn74.Visible = True
        Me.GridColumn74.VisibleIndex = 3
        '
        'GridColumn75
        '
        Me.GridColumn75.Caption = "Memberscore"
        Me.GridColumn75.FieldName = "Memberscore"
        Me.GridColumn75.Name = "GridColumn75"
        Me.GridColumn75.OptionsColumn.AllowEdit = False
        Me.GridColumn75.OptionsColumn.AllowFocus = False
        Me.GridColumn75.OptionsColumn.ReadOnly = True
        Me.GridColumn75.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn75.OptionsFilter.AllowFilter = False
        Me.GridColumn75.Visible = True
        Me.GridColumn75.VisibleIndex = 4
        '
        'GridColumn76
        '
        Me.GridColumn76.Caption = "Scorecondition"
        Me.GridColumn76.FieldName = "Scorecondition"
        Me.GridColumn76.Name = "GridColumn76"
        Me.GridColumn76.OptionsColumn.AllowEdit = False
        Me.GridColumn76.OptionsColumn.AllowFocus = False
        Me.GridColumn76.OptionsColumn.ReadOnly = True
        Me.GridColumn76.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn76.OptionsFilter.AllowFilter = False
        Me.GridColumn76.Visible = True
        Me.GridColumn76.VisibleIndex = 5
        '
        'GridColumn77
        '
        Me.GridColumn77.Caption = "Promotioncode"
        Me.GridColumn77.FieldName = "Promotioncode"
        Me.GridColumn77.Name = "GridColumn77"
        Me.GridColumn77.OptionsColumn.AllowEdit = False
        Me.GridColumn77.OptionsColumn.AllowFocus = False
        Me.GridColumn77.OptionsColumn.ReadOnly = True
        Me.GridColumn77.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn77.OptionsFilter.AllowFilter = False
        Me.GridColumn77.Visible = True
        Me.GridColumn77.VisibleIndex = 6
        '
        'GridColumn78
        '
        Me.GridColumn78.Caption = "Promotiondes"
        Me.GridColumn78.FieldName = "Promotiondes"
        Me.GridColumn78.Name = "GridColumn78"
        Me.GridColumn78.OptionsColumn.AllowEdit = False
        Me.GridColumn78.OptionsColumn.AllowFocus = False
        Me.GridColumn78.OptionsColumn.ReadOnly = True
        Me.GridColumn78.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn78.OptionsFilter.AllowFilter = False
        Me.GridColumn78.Visible = True
        Me.GridColumn78.VisibleIndex = 7
        '
        'GridColumn79
        '
        Me.GridColumn79.Caption = "Membercondition1"
        Me.GridColumn79.FieldName = "Membercondition1"
        Me.GridColumn79.Name = "GridColumn79"
        Me.GridColumn79.OptionsColumn.AllowEdit = False
        Me.GridColumn79.OptionsColumn.AllowFocus = False
        Me.GridColumn79.OptionsColumn.ReadOnly = True
        Me.GridColumn79.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn79.OptionsFilter.AllowFilter = False
        Me.GridColumn79.Visible = True
        Me.GridColumn79.VisibleIndex = 8
        '
        'GridColumn80
        '
        Me.GridColumn80.Caption = "Membercondition2"
        Me.GridColumn80.FieldName = "Membercondition2"
        Me.GridColumn80.Name = "GridColumn80"
        Me.GridColumn80.OptionsColumn.AllowEdit = False
        Me.GridColumn80.OptionsColumn.AllowFocus = False
        Me.GridColumn80.OptionsColumn.ReadOnly = True
        Me.GridColumn80.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn80.OptionsFilter.AllowFilter = False
        Me.GridColumn80.Visible = True
        Me.GridColumn80.VisibleIndex = 9
        '
        'RepositoryItemComboBox18
        '
        Me.RepositoryItemComboBox18.AutoHeight = False
        Me.RepositoryItemComboBox18.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox18.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox18.Name = "RepositoryItemComboBox18"
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage9.Controls.Add(Me.GridControlArphone)
        Me.TabPage9.Location = New System.Drawing.Point(4, 23)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(1727, 643)
        Me.TabPage9.TabIndex = 9
        Me.TabPage9.Text = "Arphone"
        '
        'GridControlArphone
        '
        Me.GridControlArphone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlArphone.Location = New System.Drawing.Point(3, 3)
        Me.GridControlArphone.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlArphone.MainView = Me.GridViewArphone
        Me.GridControlArphone.Name = "GridControlArphone"
        Me.GridControlArphone.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox19})
        Me.GridControlArphone.Size = New System.Drawing.Size(1721, 637)
        Me.GridControlArphone.TabIndex = 26
        Me.GridControlArphone.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewArphone})
        '
        'GridViewArphone
        '
        Me.GridViewArphone.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArphone.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArphone.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArphone.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArphone.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewArphone.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArphone.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewArphone.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArphone.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArphone.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewArphone.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewArphone.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewArphone.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArphone.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArphone.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArphone.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArphone.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewArphone.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArphone.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewArphone.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewArphone.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewArphone.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewArphone.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArphone.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArphone.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArphone.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArphone.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArphone.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewArphone.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArphone.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArphone.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewArphone.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArphone.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArphone.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewArphone.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArphone.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArphone.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArphone.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArphone.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewArphone.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewArphone.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewArphone.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArphone.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArphone.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArphone.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArphone.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewArphone.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArphone.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArphone.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArphone.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewArphone.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArphone.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArphone.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewArphone.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewArphone.Appearance.Row.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.Row.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewArphone.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewArphone.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArphone.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewArphone.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewArphone.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArphone.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewArphone.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn81, Me.GridColumn82, Me.GridColumn83, Me.GridColumn84})
        Me.GridViewArphone.GridControl = Me.GridControlArphone
        Me.GridViewArphone.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewArphone.Name = "GridViewArphone"
        Me.GridViewArphone.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewArphone.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewArphone.OptionsCustomization.AllowGroup = False
        Me.GridViewArphone.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewArphone.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewArphone.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewArphone.OptionsView.ShowGroupPanel = False
        Me.GridViewArphone.OptionsView.ShowIndicator = False
        Me.GridViewArphone.PaintStyleName = "Office2003"
        Me.GridViewArphone.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'GridColumn81
        '
        Me.GridColumn81.Caption = "Arcode"
        Me.GridColumn81.FieldName = "Arcode"
        Me.GridColumn81.Name = "GridColumn81"
        Me.GridColumn81.OptionsColumn.AllowEdit = False
        Me.GridColumn81.OptionsColumn.AllowFocus = False
        Me.GridColumn81.OptionsColumn.ReadOnly = True
        Me.GridColumn81.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn81.OptionsFilter.AllowFilter = False
        Me.GridColumn81.Visible = True
        Me.GridColumn81.VisibleIndex = 0
        Me.GridColumn81.Width = 73
        '
        'GridColumn82
        '
        Me.GridColumn82.Caption = "Arphonetype"
        Me.GridColumn82.FieldName = "Arphonetype"
        Me.GridColumn82.Name = "GridColumn82"
        Me.GridColumn82.OptionsColumn.AllowEdit = False
        Me.GridColumn82.OptionsColumn.AllowFocus = False
        Me.GridColumn82.OptionsColumn.ReadOnly = True
        Me.GridColumn82.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn82.OptionsFilter.AllowFilter = False
        Me.GridColumn82.Visible = True
        Me.GridColumn82.VisibleIndex = 1
        '
        'GridColumn83
        '
        Me.GridColumn83.Caption = "Arphoneno"
        Me.GridColumn83.FieldName = "Arphoneno"
        Me.GridColumn83.Name = "GridColumn83"
        Me.GridColumn83.OptionsColumn.AllowEdit = False
        Me.GridColumn83.OptionsColumn.AllowFocus = False
        Me.GridColumn83.OptionsColumn.ReadOnly = True
        Me.GridColumn83.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn83.OptionsFilter.AllowFilter = False
        Me.GridColumn83.Visible = True
        Me.GridColumn83.VisibleIndex = 2
        '
        'GridColumn84
        '
        Me.GridColumn84.Caption = "Arphoneext"
        Me.GridColumn84.FieldName = "Arphoneext"
        Me.GridColumn84.Name = "GridColumn84"
        Me.GridColumn84.OptionsColumn.AllowEdit = False
        Me.GridColumn84.OptionsColumn.AllowFocus = False
        Me.GridColumn84.OptionsColumn.ReadOnly = True
        Me.GridColumn84.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn84.OptionsFilter.AllowFilter = False
        Me.GridColumn84.Visible = True
        Me.GridColumn84.VisibleIndex = 3
        '
        'RepositoryItemComboBox19
        '
        Me.RepositoryItemComboBox19.AutoHeight = False
        Me.RepositoryItemComboBox19.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox19.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox19.Name = "RepositoryItemComboBox19"
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage10.Controls.Add(Me.GridControlApcode)
        Me.TabPage10.Location = New System.Drawing.Point(4, 23)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(1727, 643)
        Me.TabPage10.TabIndex = 10
        Me.TabPage10.Text = "Apcode"
        '
        'GridControlApcode
        '
        Me.GridControlApcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlApcode.Location = New System.Drawing.Point(3, 3)
        Me.GridControlApcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlApcode.MainView = Me.GridViewApcode
        Me.GridControlApcode.Name = "GridControlApcode"
        Me.GridControlApcode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpArphonetype})
        Me.GridControlApcode.Size = New System.Drawing.Size(1721, 637)
        Me.GridControlApcode.TabIndex = 22
        Me.GridControlApcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewApcode})
        '
        'GridViewApcode
        '
        Me.GridViewApcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewApcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewApcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewApcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewApcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewApcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewApcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewApcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewApcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewApcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewApcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewApcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewApcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewApcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewApcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewApcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewApcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewApcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewApcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewApcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewApcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewApcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewApcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewApcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewApcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewApcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewApcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewApcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Apcode, Me.Aptitle, Me.Apname, Me.Apcallname, Me.Apgroupcode, Me.Apaddr1, Me.Apaddr2, Me.Apdocaddr1, Me.Apdocaddr2, Me.Apemail, Me.Apwebsite, Me.Apbirthday, Me.Apsex, Me.Aplevel, Me.Apcreditmoney, Me.Apcreditday, Me.Apcomments, Me.Appicture, Me.Latitude, Me.Longitude, Me.Aptaxid, Me.Apbranchcode})
        Me.GridViewApcode.GridControl = Me.GridControlApcode
        Me.GridViewApcode.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewApcode.Name = "GridViewApcode"
        Me.GridViewApcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewApcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewApcode.OptionsCustomization.AllowGroup = False
        Me.GridViewApcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewApcode.OptionsView.ColumnAutoWidth = False
        Me.GridViewApcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewApcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewApcode.OptionsView.ShowGroupPanel = False
        Me.GridViewApcode.OptionsView.ShowIndicator = False
        Me.GridViewApcode.PaintStyleName = "Office2003"
        Me.GridViewApcode.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'Apcode
        '
        Me.Apcode.Caption = "Apcode"
        Me.Apcode.FieldName = "Apcode"
        Me.Apcode.Name = "Apcode"
        Me.Apcode.OptionsColumn.AllowEdit = False
        Me.Apcode.OptionsColumn.AllowFocus = False
        Me.Apcode.OptionsColumn.ReadOnly = True
        Me.Apcode.OptionsFilter.AllowAutoFilter = False
        Me.Apcode.OptionsFilter.AllowFilter = False
        Me.Apcode.Visible = True
        Me.Apcode.VisibleIndex = 0
        Me.Apcode.Width = 73
        '
        'Aptitle
        '
        Me.Aptitle.Caption = "Aptitle"
        Me.Aptitle.FieldName = "Aptitle"
        Me.Aptitle.Name = "Aptitle"
        Me.Aptitle.OptionsColumn.AllowEdit = False
        Me.Aptitle.OptionsColumn.AllowFocus = False
        Me.Aptitle.OptionsColumn.ReadOnly = True
        Me.Aptitle.OptionsFilter.AllowAutoFilter = False
        Me.Aptitle.OptionsFilter.AllowFilter = False
        Me.Aptitle.Visible = True
        Me.Aptitle.VisibleIndex = 1
        '
        'Apname
        '
        Me.Apname.Caption = "Apname"
        Me.Apname.FieldName = "Apname"
        Me.Apname.Name = "Apname"
        Me.Apname.OptionsColumn.AllowEdit = False
        Me.Apname.OptionsColumn.AllowFocus = False
        Me.Apname.OptionsColumn.ReadOnly = True
        Me.Apname.OptionsFilter.AllowAutoFilter = False
        Me.Apname.OptionsFilter.AllowFilter = False
        Me.Apname.Visible = True
        Me.Apname.VisibleIndex = 2
        '
        'Apcallname
        '
        Me.Apcallname.Caption = "Apcallname"
        Me.Apcallname.FieldName = "Apcallname"
        Me.Apcallname.Name = "Apcallname"
        Me.Apcallname.OptionsColumn.AllowEdit = False
        Me.Apcallname.OptionsColumn.AllowFocus = False
        Me.Apcallname.OptionsColumn.ReadOnly = True
        Me.Apcallname.OptionsFilter.AllowAutoFilter = False
        Me.Apcallname.OptionsFilter.AllowFilter = False
        Me.Apcallname.Visible = True
        Me.Apcallname.VisibleIndex = 3
        '
        'Apgroupcode
        '
        Me.Apgroupcode.Caption = "Apgroupcode"
        Me.Apgroupcode.FieldName = "Apgroupcode"
        Me.Apgroupcode.Name = "Apgroupcode"
        Me.Apgroupcode.OptionsColumn.AllowEdit = False
        Me.Apgroupcode.OptionsColumn.AllowFocus = False
        Me.Apgroupcode.OptionsColumn.ReadOnly = True
        Me.Apgroupcode.OptionsFilter.AllowAutoFilter = False
        Me.Apgroupcode.OptionsFilter.AllowFilter = False
        Me.Apgroupcode.Visible = True
        Me.Apgroupcode.VisibleIndex = 4
        '
        'Apaddr1
        '
        Me.Apaddr1.Caption = "Apaddr1"
        Me.Apaddr1.FieldName = "Apaddr1"
        Me.Apaddr1.Name = "Apaddr1"
        Me.Apaddr1.OptionsColumn.AllowEdit = False
        Me.Apaddr1.OptionsColumn.AllowFocus = False
        Me.Apaddr1.OptionsColumn.ReadOnly = True
        Me.Apaddr1.OptionsFilter.AllowAutoFilter = False
        Me.Apaddr1.OptionsFilter.AllowFilter = False
        Me.Apaddr1.Visible = True
        Me.Apaddr1.VisibleIndex = 5
        '
        'Apaddr2
        '
        Me.Apaddr2.Caption = "Apaddr2"
        Me.Apaddr2.FieldName = "Apaddr2"
        Me.Apaddr2.Name = "Apaddr2"
        Me.Apaddr2.OptionsColumn.AllowEdit = False
        Me.Apaddr2.OptionsColumn.AllowFocus = False
        Me.Apaddr2.OptionsColumn.ReadOnly = True
        Me.Apaddr2.OptionsFilter.AllowAutoFilter = False
        Me.Apaddr2.OptionsFilter.AllowFilter = False
        Me.Apaddr2.Visible = True
        Me.Apaddr2.VisibleIndex = 6
        '
        'Apdocaddr1
        '
        Me.Apdocaddr1.Caption = "Apdocaddr1"
        Me.Apdocaddr1.FieldName = "Apdocaddr1"
        Me.Apdocaddr1.Name = "Apdocaddr1"
        Me.Apdocaddr1.OptionsColumn.AllowEdit = False
        Me.Apdocaddr1.OptionsColumn.AllowFocus = False
        Me.Apdocaddr1.OptionsColumn.ReadOnly = True
        Me.Apdocaddr1.OptionsFilter.AllowAutoFilter = False
        Me.Apdocaddr1.OptionsFilter.AllowFilter = False
        Me.Apdocaddr1.Visible = True
        Me.Apdocaddr1.VisibleIndex = 7
        '
        'Apdocaddr2
        '
        Me.Apdocaddr2.Caption = "Apdocaddr2"
        Me.Apdocaddr2.FieldName = "Apdocaddr2"
        Me.Apdocaddr2.Name = "Apdocaddr2"
        Me.Apdocaddr2.OptionsColumn.AllowEdit = False
        Me.Apdocaddr2.OptionsColumn.AllowFocus = False
        Me.Apdocaddr2.OptionsColumn.ReadOnly = True
        Me.Apdocaddr2.OptionsFilter.AllowAutoFilter = False
        Me.Apdocaddr2.OptionsFilter.AllowFilter = False
        Me.Apdocaddr2.Visible = True
        Me.Apdocaddr2.VisibleIndex = 8
        '
        'Apemail
        '
        Me.Apemail.Caption = "Apemail"
        Me.Apemail.FieldName = "Apemail"
        Me.Apemail.Name = "Apemail"
        Me.Apemail.OptionsColumn.AllowEdit = False
        Me.Apemail.OptionsColumn.AllowFocus = False
        Me.Apemail.OptionsColumn.ReadOnly = True
        Me.Apemail.OptionsFilter.AllowAutoFilter = False
        Me.Apemail.OptionsFilter.AllowFilter = False
        Me.Apemail.Visible = True
        Me.Apemail.VisibleIndex = 9
        '
        'Apwebsite
        '
        Me.Apwebsite.Caption = "Apwebsite"
        Me.Apwebsite.FieldName = "Apwebsite"
        Me.Apwebsite.Name = "Apwebsite"
        Me.Apwebsite.OptionsColumn.AllowEdit = False
        Me.Apwebsite.OptionsColumn.AllowFocus = False
        Me.Apwebsite.OptionsColumn.ReadOnly = True
        Me.Apwebsite.OptionsFilter.AllowAutoFilter = False
        Me.Apwebsite.OptionsFilter.AllowFilter = False
        Me.Apwebsite.Visible = True
        Me.Apwebsite.VisibleIndex = 10
        '
        'Apbirthday
        '
        Me.Apbirthday.Caption = "Apbirthday"
        Me.Apbirthday.FieldName = "Apbirthday"
        Me.Apbirthday.Name = "Apbirthday"
        Me.Apbirthday.OptionsColumn.AllowEdit = False
        Me.Apbirthday.OptionsColumn.AllowFocus = False
        Me.Apbirthday.OptionsColumn.ReadOnly = True
        Me.Apbirthday.OptionsFilter.AllowAutoFilter = False
        Me.Apbirthday.OptionsFilter.AllowFilter = False
        Me.Apbirthday.Visible = True
        Me.Apbirthday.VisibleIndex = 11
        '
        'Apsex
        '
        Me.Apsex.Caption = "Apsex"
        Me.Apsex.FieldName = "Apsex"
        Me.Apsex.Name = "Apsex"
        Me.Apsex.OptionsColumn.AllowEdit = False
        Me.Apsex.OptionsColumn.AllowFocus = False
        Me.Apsex.OptionsColumn.ReadOnly = True
        Me.Apsex.OptionsFilter.AllowAutoFilter = False
        Me.Apsex.OptionsFilter.AllowFilter = False
        Me.Apsex.Visible = True
        Me.Apsex.VisibleIndex = 12
        '
        'Aplevel
        '
        Me.Aplevel.Caption = "Aplevel"
        Me.Aplevel.FieldName = "Aplevel"
        Me.Aplevel.Name = "Aplevel"
        Me.Aplevel.OptionsColumn.AllowEdit = False
        Me.Aplevel.OptionsColumn.AllowFocus = False
        Me.Aplevel.OptionsColumn.ReadOnly = True
        Me.Aplevel.OptionsFilter.AllowAutoFilter = False
        Me.Aplevel.OptionsFilter.AllowFilter = False
        Me.Aplevel.Visible = True
        Me.Aplevel.VisibleIndex = 13
        '
        'Apcreditmoney
        '
        Me.Apcreditmoney.Caption = "Apcreditmoney"
        Me.Apcreditmoney.FieldName = "Apcreditmoney"
        Me.Apcreditmoney.Name = "Apcreditmoney"
        Me.Apcreditmoney.OptionsColumn.AllowEdit = False
        Me.Apcreditmoney.OptionsColumn.AllowFocus = False
        Me.Apcreditmoney.OptionsColumn.ReadOnly = True
    End Sub

End Class
