Partial Class Frm_importdata
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.Apcreditmoney.OptionsFilter.AllowAutoFilter = False
        Me.Apcreditmoney.OptionsFilter.AllowFilter = False
        Me.Apcreditmoney.Visible = True
        Me.Apcreditmoney.VisibleIndex = 14
        '
        'Apcreditday
        '
        Me.Apcreditday.Caption = "Apcreditday"
        Me.Apcreditday.FieldName = "Apcreditday"
        Me.Apcreditday.Name = "Apcreditday"
        Me.Apcreditday.OptionsColumn.AllowEdit = False
        Me.Apcreditday.OptionsColumn.AllowFocus = False
        Me.Apcreditday.OptionsColumn.ReadOnly = True
        Me.Apcreditday.OptionsFilter.AllowAutoFilter = False
        Me.Apcreditday.OptionsFilter.AllowFilter = False
        Me.Apcreditday.Visible = True
        Me.Apcreditday.VisibleIndex = 15
        '
        'Apcomments
        '
        Me.Apcomments.Caption = "Apcomments"
        Me.Apcomments.FieldName = "Apcomments"
        Me.Apcomments.Name = "Apcomments"
        Me.Apcomments.OptionsColumn.AllowEdit = False
        Me.Apcomments.OptionsColumn.AllowFocus = False
        Me.Apcomments.OptionsColumn.ReadOnly = True
        Me.Apcomments.OptionsFilter.AllowAutoFilter = False
        Me.Apcomments.OptionsFilter.AllowFilter = False
        Me.Apcomments.Visible = True
        Me.Apcomments.VisibleIndex = 16
        '
        'Appicture
        '
        Me.Appicture.Caption = "Appicture"
        Me.Appicture.FieldName = "Appicture"
        Me.Appicture.Name = "Appicture"
        Me.Appicture.OptionsColumn.AllowEdit = False
        Me.Appicture.OptionsColumn.AllowFocus = False
        Me.Appicture.OptionsColumn.ReadOnly = True
        Me.Appicture.OptionsFilter.AllowAutoFilter = False
        Me.Appicture.OptionsFilter.AllowFilter = False
        Me.Appicture.Visible = True
        Me.Appicture.VisibleIndex = 17
        '
        'Latitude
        '
        Me.Latitude.Caption = "Latitude"
        Me.Latitude.FieldName = "Latitude"
        Me.Latitude.Name = "Latitude"
        Me.Latitude.OptionsColumn.AllowEdit = False
        Me.Latitude.OptionsColumn.AllowFocus = False
        Me.Latitude.OptionsColumn.ReadOnly = True
        Me.Latitude.OptionsFilter.AllowAutoFilter = False
        Me.Latitude.OptionsFilter.AllowFilter = False
        Me.Latitude.Visible = True
        Me.Latitude.VisibleIndex = 18
        '
        'Longitude
        '
        Me.Longitude.Caption = "Longitude"
        Me.Longitude.FieldName = "Longitude"
        Me.Longitude.Name = "Longitude"
        Me.Longitude.OptionsColumn.AllowEdit = False
        Me.Longitude.OptionsColumn.AllowFocus = False
        Me.Longitude.OptionsColumn.ReadOnly = True
        Me.Longitude.OptionsFilter.AllowAutoFilter = False
        Me.Longitude.OptionsFilter.AllowFilter = False
        Me.Longitude.Visible = True
        Me.Longitude.VisibleIndex = 19
        '
        'Aptaxid
        '
        Me.Aptaxid.Caption = "Aptaxid"
        Me.Aptaxid.FieldName = "Aptaxid"
        Me.Aptaxid.Name = "Aptaxid"
        Me.Aptaxid.OptionsColumn.AllowEdit = False
        Me.Aptaxid.OptionsColumn.AllowFocus = False
        Me.Aptaxid.OptionsColumn.ReadOnly = True
        Me.Aptaxid.OptionsFilter.AllowAutoFilter = False
        Me.Aptaxid.OptionsFilter.AllowFilter = False
        Me.Aptaxid.Visible = True
        Me.Aptaxid.VisibleIndex = 20
        '
        'Apbranchcode
        '
        Me.Apbranchcode.Caption = "Apbranchcode"
        Me.Apbranchcode.FieldName = "Apbranchcode"
        Me.Apbranchcode.Name = "Apbranchcode"
        Me.Apbranchcode.OptionsColumn.AllowEdit = False
        Me.Apbranchcode.OptionsColumn.AllowFocus = False
        Me.Apbranchcode.OptionsColumn.ReadOnly = True
        Me.Apbranchcode.OptionsFilter.AllowAutoFilter = False
        Me.Apbranchcode.OptionsFilter.AllowFilter = False
        Me.Apbranchcode.Visible = True
        Me.Apbranchcode.VisibleIndex = 21
        '
        'RpArphonetype
        '
        Me.RpArphonetype.AutoHeight = False
        Me.RpArphonetype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpArphonetype.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RpArphonetype.Name = "RpArphonetype"
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage11.Controls.Add(Me.GridControlApcontact)
        Me.TabPage11.Location = New System.Drawing.Point(4, 23)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(1727, 643)
        Me.TabPage11.TabIndex = 11
        Me.TabPage11.Text = "Apcontact"
        '
        'GridControlApcontact
        '
        Me.GridControlApcontact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlApcontact.Location = New System.Drawing.Point(3, 3)
        Me.GridControlApcontact.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlApcontact.MainView = Me.GridViewApcontact
        Me.GridControlApcontact.Name = "GridControlApcontact"
        Me.GridControlApcontact.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox21})
        Me.GridControlApcontact.Size = New System.Drawing.Size(1721, 637)
        Me.GridControlApcontact.TabIndex = 23
        Me.GridControlApcontact.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewApcontact})
        '
        'GridViewApcontact
        '
        Me.GridViewApcontact.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcontact.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApcontact.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcontact.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcontact.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApcontact.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewApcontact.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApcontact.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewApcontact.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApcontact.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcontact.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewApcontact.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewApcontact.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewApcontact.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewApcontact.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApcontact.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewApcontact.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewApcontact.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcontact.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewApcontact.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewApcontact.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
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
        Me.TabPage12.Size = New System.Drawing.Size(1727, 643)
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
        Me.GridControlApgroupcode.Size = New System.Drawing.Size(1721, 637)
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
        Me.TabPage13.Size = New System.Drawing.Size(1727, 643)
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
        Me.GridControlApphone.Size = New System.Drawing.Size(1721, 637)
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
    End Sub

End Class
