Partial Class Frm_importdata
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Stpicture
        '
        Me.Stpicture.OptionsFilter.AllowFilter = False
        Me.Stpicture.Visible = True
        Me.Stpicture.VisibleIndex = 18
        '
        'Stminus
        '
        Me.Stminus.Caption = "Stminus"
        Me.Stminus.FieldName = "Stminus"
        Me.Stminus.Name = "Stminus"
        Me.Stminus.OptionsColumn.AllowEdit = False
        Me.Stminus.OptionsColumn.AllowFocus = False
        Me.Stminus.OptionsColumn.ReadOnly = True
        Me.Stminus.OptionsFilter.AllowAutoFilter = False
        Me.Stminus.OptionsFilter.AllowFilter = False
        Me.Stminus.Visible = True
        Me.Stminus.VisibleIndex = 19
        '
        'Stcomments
        '
        Me.Stcomments.Caption = "Stcomments"
        Me.Stcomments.FieldName = "Stcomments"
        Me.Stcomments.Name = "Stcomments"
        Me.Stcomments.OptionsColumn.AllowEdit = False
        Me.Stcomments.OptionsColumn.AllowFocus = False
        Me.Stcomments.OptionsColumn.ReadOnly = True
        Me.Stcomments.OptionsFilter.AllowAutoFilter = False
        Me.Stcomments.OptionsFilter.AllowFilter = False
        Me.Stcomments.Visible = True
        Me.Stcomments.VisibleIndex = 20
        '
        'Stdayprocess
        '
        Me.Stdayprocess.Caption = "Stdayprocess"
        Me.Stdayprocess.FieldName = "Stdayprocess"
        Me.Stdayprocess.Name = "Stdayprocess"
        Me.Stdayprocess.OptionsColumn.AllowEdit = False
        Me.Stdayprocess.OptionsColumn.AllowFocus = False
        Me.Stdayprocess.OptionsColumn.ReadOnly = True
        Me.Stdayprocess.OptionsFilter.AllowAutoFilter = False
        Me.Stdayprocess.OptionsFilter.AllowFilter = False
        Me.Stdayprocess.Visible = True
        Me.Stdayprocess.VisibleIndex = 21
        '
        'Vatcalc
        '
        Me.Vatcalc.Caption = "Vatcalc"
        Me.Vatcalc.FieldName = "Vatcalc"
        Me.Vatcalc.Name = "Vatcalc"
        Me.Vatcalc.Visible = True
        Me.Vatcalc.VisibleIndex = 22
        '
        'RepositoryItemComboBox7
        '
        Me.RepositoryItemComboBox7.AutoHeight = False
        Me.RepositoryItemComboBox7.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox7.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox7.Name = "RepositoryItemComboBox7"
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(6, 495)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(982, 15)
        Me.ProgressBar2.TabIndex = 178
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.GridControlStcodecount)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1727, 643)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Stcodecount"
        '
        'GridControlStcodecount
        '
        Me.GridControlStcodecount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlStcodecount.Location = New System.Drawing.Point(3, 3)
        Me.GridControlStcodecount.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlStcodecount.MainView = Me.GridViewStcodecount
        Me.GridControlStcodecount.Name = "GridControlStcodecount"
        Me.GridControlStcodecount.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox8})
        Me.GridControlStcodecount.Size = New System.Drawing.Size(1721, 637)
        Me.GridControlStcodecount.TabIndex = 24
        Me.GridControlStcodecount.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewStcodecount})
        '
        'GridViewStcodecount
        '
        Me.GridViewStcodecount.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodecount.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcodecount.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodecount.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcodecount.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewStcodecount.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcodecount.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewStcodecount.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcodecount.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcodecount.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewStcodecount.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewStcodecount.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewStcodecount.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodecount.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcodecount.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodecount.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcodecount.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewStcodecount.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcodecount.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewStcodecount.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewStcodecount.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewStcodecount.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewStcodecount.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcodecount.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodecount.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcodecount.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodecount.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcodecount.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewStcodecount.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodecount.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodecount.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewStcodecount.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodecount.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodecount.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewStcodecount.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcodecount.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodecount.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodecount.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcodecount.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewStcodecount.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewStcodecount.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewStcodecount.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodecount.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcodecount.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcodecount.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcodecount.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewStcodecount.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcodecount.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcodecount.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStcodecount.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewStcodecount.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcodecount.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcodecount.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewStcodecount.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcodecount.Appearance.Row.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.Row.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewStcodecount.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewStcodecount.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcodecount.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewStcodecount.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewStcodecount.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStcodecount.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewStcodecount.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stcode1, Me.Stitem, Me.Usecount, Me.Stcut, Me.PriceA, Me.PriceB, Me.PriceC, Me.PriceD, Me.PriceE, Me.Barcodeitem})
        Me.GridViewStcodecount.GridControl = Me.GridControlStcodecount
        Me.GridViewStcodecount.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewStcodecount.Name = "GridViewStcodecount"
        Me.GridViewStcodecount.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewStcodecount.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewStcodecount.OptionsCustomization.AllowGroup = False
        Me.GridViewStcodecount.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewStcodecount.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewStcodecount.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewStcodecount.OptionsView.ShowGroupPanel = False
        Me.GridViewStcodecount.OptionsView.ShowIndicator = False
        Me.GridViewStcodecount.PaintStyleName = "Office2003"
        Me.GridViewStcodecount.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'Stcode1
        '
        Me.Stcode1.Caption = "Stcode"
        Me.Stcode1.FieldName = "Stcode"
        Me.Stcode1.Name = "Stcode1"
        Me.Stcode1.OptionsColumn.AllowEdit = False
        Me.Stcode1.OptionsColumn.AllowFocus = False
        Me.Stcode1.OptionsColumn.ReadOnly = True
        Me.Stcode1.OptionsFilter.AllowAutoFilter = False
        Me.Stcode1.OptionsFilter.AllowFilter = False
        Me.Stcode1.Visible = True
        Me.Stcode1.VisibleIndex = 0
        Me.Stcode1.Width = 81
        '
        'Stitem
        '
        Me.Stitem.Caption = "Stitem"
        Me.Stitem.FieldName = "Stitem"
        Me.Stitem.Name = "Stitem"
        Me.Stitem.OptionsColumn.AllowEdit = False
        Me.Stitem.OptionsColumn.AllowFocus = False
        Me.Stitem.OptionsColumn.ReadOnly = True
        Me.Stitem.OptionsFilter.AllowAutoFilter = False
        Me.Stitem.OptionsFilter.AllowFilter = False
        Me.Stitem.Visible = True
        Me.Stitem.VisibleIndex = 1
        Me.Stitem.Width = 83
        '
        'Usecount
        '
        Me.Usecount.Caption = "Usecount"
        Me.Usecount.FieldName = "Usecount"
        Me.Usecount.Name = "Usecount"
        Me.Usecount.OptionsColumn.AllowEdit = False
        Me.Usecount.OptionsColumn.AllowFocus = False
        Me.Usecount.OptionsColumn.ReadOnly = True
        Me.Usecount.OptionsFilter.AllowAutoFilter = False
        Me.Usecount.OptionsFilter.AllowFilter = False
        Me.Usecount.Visible = True
        Me.Usecount.VisibleIndex = 2
        Me.Usecount.Width = 83
        '
        'Stcut
        '
        Me.Stcut.Caption = "Stcut"
        Me.Stcut.FieldName = "Stcut"
        Me.Stcut.Name = "Stcut"
        Me.Stcut.OptionsColumn.AllowEdit = False
        Me.Stcut.OptionsColumn.AllowFocus = False
        Me.Stcut.OptionsColumn.ReadOnly = True
        Me.Stcut.OptionsFilter.AllowAutoFilter = False
        Me.Stcut.OptionsFilter.AllowFilter = False
        Me.Stcut.Visible = True
        Me.Stcut.VisibleIndex = 3
        Me.Stcut.Width = 83
        '
        'PriceA
        '
        Me.PriceA.Caption = "PriceA"
        Me.PriceA.FieldName = "PriceA"
        Me.PriceA.Name = "PriceA"
        Me.PriceA.OptionsColumn.AllowEdit = False
        Me.PriceA.OptionsColumn.AllowFocus = False
        Me.PriceA.OptionsColumn.ReadOnly = True
        Me.PriceA.OptionsFilter.AllowAutoFilter = False
        Me.PriceA.OptionsFilter.AllowFilter = False
        Me.PriceA.Visible = True
        Me.PriceA.VisibleIndex = 4
        Me.PriceA.Width = 83
        '
        'PriceB
        '
        Me.PriceB.Caption = "PriceB"
        Me.PriceB.FieldName = "PriceB"
        Me.PriceB.Name = "PriceB"
        Me.PriceB.OptionsColumn.AllowEdit = False
        Me.PriceB.OptionsColumn.AllowFocus = False
        Me.PriceB.OptionsColumn.ReadOnly = True
        Me.PriceB.OptionsFilter.AllowAutoFilter = False
        Me.PriceB.OptionsFilter.AllowFilter = False
        Me.PriceB.Visible = True
        Me.PriceB.VisibleIndex = 5
        Me.PriceB.Width = 83
        '
        'PriceC
        '
        Me.PriceC.Caption = "PriceC"
        Me.PriceC.FieldName = "PriceC"
        Me.PriceC.Name = "PriceC"
        Me.PriceC.OptionsColumn.AllowEdit = False
        Me.PriceC.OptionsColumn.AllowFocus = False
        Me.PriceC.OptionsColumn.ReadOnly = True
        Me.PriceC.OptionsFilter.AllowAutoFilter = False
        Me.PriceC.OptionsFilter.AllowFilter = False
        Me.PriceC.Visible = True
        Me.PriceC.VisibleIndex = 6
        Me.PriceC.Width = 83
        '
        'PriceD
        '
        Me.PriceD.Caption = "PriceD"
        Me.PriceD.FieldName = "PriceD"
        Me.PriceD.Name = "PriceD"
        Me.PriceD.OptionsColumn.AllowEdit = False
        Me.PriceD.OptionsColumn.AllowFocus = False
        Me.PriceD.OptionsColumn.ReadOnly = True
        Me.PriceD.OptionsFilter.AllowAutoFilter = False
        Me.PriceD.OptionsFilter.AllowFilter = False
        Me.PriceD.Visible = True
        Me.PriceD.VisibleIndex = 7
        Me.PriceD.Width = 83
        '
        'PriceE
        '
        Me.PriceE.Caption = "PriceE"
        Me.PriceE.FieldName = "PriceE"
        Me.PriceE.Name = "PriceE"
        Me.PriceE.OptionsColumn.AllowEdit = False
        Me.PriceE.OptionsColumn.AllowFocus = False
        Me.PriceE.OptionsColumn.ReadOnly = True
        Me.PriceE.OptionsFilter.AllowAutoFilter = False
        Me.PriceE.OptionsFilter.AllowFilter = False
        Me.PriceE.Visible = True
        Me.PriceE.VisibleIndex = 8
        Me.PriceE.Width = 99
        '
        'Barcodeitem
        '
        Me.Barcodeitem.Caption = "Barcodeitem"
        Me.Barcodeitem.FieldName = "Barcodeitem"
        Me.Barcodeitem.Name = "Barcodeitem"
        Me.Barcodeitem.Visible = True
        Me.Barcodeitem.VisibleIndex = 9
        Me.Barcodeitem.Width = 70
        '
        'RepositoryItemComboBox8
        '
        Me.RepositoryItemComboBox8.AutoHeight = False
        Me.RepositoryItemComboBox8.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox8.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox8.Name = "RepositoryItemComboBox8"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GridControlStgroupcode)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1727, 643)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Stgroupcode"
        '
        'GridControlStgroupcode
        '
        Me.GridControlStgroupcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlStgroupcode.Location = New System.Drawing.Point(3, 3)
        Me.GridControlStgroupcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlStgroupcode.MainView = Me.GridViewStgroupcode
        Me.GridControlStgroupcode.Name = "GridControlStgroupcode"
        Me.GridControlStgroupcode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox9})
        Me.GridControlStgroupcode.Size = New System.Drawing.Size(1721, 637)
        Me.GridControlStgroupcode.TabIndex = 25
        Me.GridControlStgroupcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewStgroupcode})
        '
        'GridViewStgroupcode
        '
        Me.GridViewStgroupcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStgroupcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewStgroupcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStgroupcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewStgroupcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewStgroupcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStgroupcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewStgroupcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewStgroupcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewStgroupcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStgroupcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStgroupcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewStgroupcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewStgroupcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewStgroupcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewStgroupcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewStgroupcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewStgroupcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStgroupcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewStgroupcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStgroupcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewStgroupcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewStgroupcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewStgroupcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewStgroupcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStgroupcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewStgroupcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewStgroupcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStgroupcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewStgroupcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stgroupcode1, Me.Stgroupdes})
        Me.GridViewStgroupcode.GridControl = Me.GridControlStgroupcode
        Me.GridViewStgroupcode.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewStgroupcode.Name = "GridViewStgroupcode"
        Me.GridViewStgroupcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewStgroupcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewStgroupcode.OptionsCustomization.AllowGroup = False
        Me.GridViewStgroupcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewStgroupcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewStgroupcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewStgroupcode.OptionsView.ShowGroupPanel = False
        Me.GridViewStgroupcode.OptionsView.ShowIndicator = False
        Me.GridViewStgroupcode.PaintStyleName = "Office2003"
        Me.GridViewStgroupcode.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'Stgroupcode1
        '
        Me.Stgroupcode1.Caption = "Stgroupcode"
        Me.Stgroupcode1.FieldName = "Stgroupcode"
        Me.Stgroupcode1.Name = "Stgroupcode1"
        Me.Stgroupcode1.OptionsColumn.AllowEdit = False
        Me.Stgroupcode1.OptionsColumn.AllowFocus = False
        Me.Stgroupcode1.OptionsColumn.ReadOnly = True
        Me.Stgroupcode1.OptionsFilter.AllowAutoFilter = False
        Me.Stgroupcode1.OptionsFilter.AllowFilter = False
        Me.Stgroupcode1.Visible = True
        Me.Stgroupcode1.VisibleIndex = 0
        Me.Stgroupcode1.Width = 146
        '
        'Stgroupdes
        '
        Me.Stgroupdes.Caption = "Stgroupdes"
        Me.Stgroupdes.FieldName = "Stgroupdes"
        Me.Stgroupdes.Name = "Stgroupdes"
        Me.Stgroupdes.OptionsColumn.AllowEdit = False
        Me.Stgroupdes.OptionsColumn.AllowFocus = False
        Me.Stgroupdes.OptionsColumn.ReadOnly = True
        Me.Stgroupdes.OptionsFilter.AllowAutoFilter = False
        Me.Stgroupdes.OptionsFilter.AllowFilter = False
        Me.Stgroupdes.Visible = True
        Me.Stgroupdes.VisibleIndex = 1
        Me.Stgroupdes.Width = 685
        '
        'RepositoryItemComboBox9
        '
        Me.RepositoryItemComboBox9.AutoHeight = False
        Me.RepositoryItemComboBox9.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox9.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox9.Name = "RepositoryItemComboBox9"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.GridControlLocationcode)
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1727, 643)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Locationcode"
        '
        'GridControlLocationcode
        '
        Me.GridControlLocationcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlLocationcode.Location = New System.Drawing.Point(3, 3)
        Me.GridControlLocationcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlLocationcode.MainView = Me.GridViewLocationcode
        Me.GridControlLocationcode.Name = "GridControlLocationcode"
        Me.GridControlLocationcode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox14})
        Me.GridControlLocationcode.Size = New System.Drawing.Size(1721, 637)
        Me.GridControlLocationcode.TabIndex = 27
        Me.GridControlLocationcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewLocationcode})
        '
        'GridViewLocationcode
        '
        Me.GridViewLocationcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocationcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocationcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocationcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocationcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewLocationcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLocationcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewLocationcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLocationcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocationcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewLocationcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewLocationcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewLocationcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocationcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocationcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocationcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocationcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewLocationcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewLocationcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewLocationcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewLocationcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewLocationcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewLocationcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewLocationcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocationcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocationcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocationcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocationcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewLocationcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocationcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocationcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewLocationcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocationcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocationcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewLocationcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewLocationcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocationcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocationcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocationcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewLocationcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewLocationcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewLocationcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocationcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocationcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocationcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocationcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewLocationcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocationcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewLocationcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewLocationcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewLocationcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLocationcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewLocationcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewLocationcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocationcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewLocationcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewLocationcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewLocationcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewLocationcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewLocationcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewLocationcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewLocationcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn36, Me.GridColumn37})
        Me.GridViewLocationcode.GridControl = Me.GridControlLocationcode
        Me.GridViewLocationcode.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewLocationcode.Name = "GridViewLocationcode"
        Me.GridViewLocationcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewLocationcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewLocationcode.OptionsCustomization.AllowGroup = False
        Me.GridViewLocationcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewLocationcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewLocationcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewLocationcode.OptionsView.ShowGroupPanel = False
        Me.GridViewLocationcode.OptionsView.ShowIndicator = False
        Me.GridViewLocationcode.PaintStyleName = "Office2003"
        Me.GridViewLocationcode.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'GridColumn36
        '
        Me.GridColumn36.Caption = "Locationcode"
        Me.GridColumn36.FieldName = "Locationcode"
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.OptionsColumn.AllowEdit = False
        Me.GridColumn36.OptionsColumn.AllowFocus = False
        Me.GridColumn36.OptionsColumn.ReadOnly = True
        Me.GridColumn36.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn36.OptionsFilter.AllowFilter = False
        Me.GridColumn36.Visible = True
        Me.GridColumn36.VisibleIndex = 0
        Me.GridColumn36.Width = 146
        '
        'GridColumn37
        '
        Me.GridColumn37.Caption = "Locationdes"
        Me.GridColumn37.FieldName = "Locationdes"
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.OptionsColumn.AllowEdit = False
        Me.GridColumn37.OptionsColumn.AllowFocus = False
        Me.GridColumn37.OptionsColumn.ReadOnly = True
        Me.GridColumn37.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn37.OptionsFilter.AllowFilter = False
        Me.GridColumn37.Visible = True
        Me.GridColumn37.VisibleIndex = 1
        Me.GridColumn37.Width = 685
        '
        'RepositoryItemComboBox14
        '
        Me.RepositoryItemComboBox14.AutoHeight = False
        Me.RepositoryItemComboBox14.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox14.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox14.Name = "RepositoryItemComboBox14"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.GridControlArcode)
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1727, 643)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Arcode"
        '
        'GridControlArcode
        '
        Me.GridControlArcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlArcode.Location = New System.Drawing.Point(3, 3)
        Me.GridControlArcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlArcode.MainView = Me.GridViewArcode
        Me.GridControlArcode.Name = "GridControlArcode"
        Me.GridControlArcode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox15})
        Me.GridControlArcode.Size = New System.Drawing.Size(1721, 637)
        Me.GridControlArcode.TabIndex = 23
        Me.GridControlArcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewArcode})
        '
        'GridViewArcode
        '
        Me.GridViewArcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewArcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewArcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
    End Sub
End Class
