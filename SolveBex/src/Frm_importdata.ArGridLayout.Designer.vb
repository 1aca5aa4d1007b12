Partial Class Frm_importdata
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        '
        'GridViewArcode
        '
        Me.GridViewArcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewArcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewArcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewArcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewArcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewArcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewArcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewArcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewArcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewArcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewArcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewArcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewArcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewArcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewArcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewArcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewArcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewArcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewArcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewArcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewArcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn38, Me.GridColumn39, Me.GridColumn40, Me.GridColumn41, Me.GridColumn42, Me.GridColumn43, Me.GridColumn44, Me.GridColumn45, Me.GridColumn46, Me.GridColumn47, Me.GridColumn48, Me.GridColumn49, Me.GridColumn50, Me.GridColumn51, Me.GridColumn52, Me.GridColumn53, Me.GridColumn54, Me.GridColumn55, Me.GridColumn56, Me.GridColumn57, Me.GridColumn58, Me.GridColumn59, Me.GridColumn60, Me.GridColumn61})
        Me.GridViewArcode.GridControl = Me.GridControlArcode
        Me.GridViewArcode.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewArcode.Name = "GridViewArcode"
        Me.GridViewArcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewArcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewArcode.OptionsCustomization.AllowGroup = False
        Me.GridViewArcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewArcode.OptionsView.ColumnAutoWidth = False
        Me.GridViewArcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewArcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewArcode.OptionsView.ShowGroupPanel = False
        Me.GridViewArcode.OptionsView.ShowIndicator = False
        Me.GridViewArcode.PaintStyleName = "Office2003"
        Me.GridViewArcode.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'GridColumn38
        '
        Me.GridColumn38.Caption = "Arcode"
        Me.GridColumn38.FieldName = "Arcode"
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.OptionsColumn.AllowEdit = False
        Me.GridColumn38.OptionsColumn.AllowFocus = False
        Me.GridColumn38.OptionsColumn.ReadOnly = True
        Me.GridColumn38.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn38.OptionsFilter.AllowFilter = False
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 0
        Me.GridColumn38.Width = 73
        '
        'GridColumn39
        '
        Me.GridColumn39.Caption = "Artitle"
        Me.GridColumn39.FieldName = "Artitle"
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.OptionsColumn.AllowEdit = False
        Me.GridColumn39.OptionsColumn.AllowFocus = False
        Me.GridColumn39.OptionsColumn.ReadOnly = True
        Me.GridColumn39.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn39.OptionsFilter.AllowFilter = False
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 1
        '
        'GridColumn40
        '
        Me.GridColumn40.Caption = "Arname"
        Me.GridColumn40.FieldName = "Arname"
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.OptionsColumn.AllowEdit = False
        Me.GridColumn40.OptionsColumn.AllowFocus = False
        Me.GridColumn40.OptionsColumn.ReadOnly = True
        Me.GridColumn40.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn40.OptionsFilter.AllowFilter = False
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 2
        '
        'GridColumn41
        '
        Me.GridColumn41.Caption = "Arcallname"
        Me.GridColumn41.FieldName = "Arcallname"
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.OptionsColumn.AllowEdit = False
        Me.GridColumn41.OptionsColumn.AllowFocus = False
        Me.GridColumn41.OptionsColumn.ReadOnly = True
        Me.GridColumn41.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn41.OptionsFilter.AllowFilter = False
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 3
        '
        'GridColumn42
        '
        Me.GridColumn42.Caption = "Argroupcode"
        Me.GridColumn42.FieldName = "Argroupcode"
        Me.GridColumn42.Name = "GridColumn42"
        Me.GridColumn42.OptionsColumn.AllowEdit = False
        Me.GridColumn42.OptionsColumn.AllowFocus = False
        Me.GridColumn42.OptionsColumn.ReadOnly = True
        Me.GridColumn42.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn42.OptionsFilter.AllowFilter = False
        Me.GridColumn42.Visible = True
        Me.GridColumn42.VisibleIndex = 4
        '
        'GridColumn43
        '
        Me.GridColumn43.Caption = "Araddr1"
        Me.GridColumn43.FieldName = "Araddr1"
        Me.GridColumn43.Name = "GridColumn43"
        Me.GridColumn43.OptionsColumn.AllowEdit = False
        Me.GridColumn43.OptionsColumn.AllowFocus = False
        Me.GridColumn43.OptionsColumn.ReadOnly = True
        Me.GridColumn43.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn43.OptionsFilter.AllowFilter = False
        Me.GridColumn43.Visible = True
        Me.GridColumn43.VisibleIndex = 5
        '
        'GridColumn44
        '
        Me.GridColumn44.Caption = "Araddr2"
        Me.GridColumn44.FieldName = "Araddr2"
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.OptionsColumn.AllowEdit = False
        Me.GridColumn44.OptionsColumn.AllowFocus = False
        Me.GridColumn44.OptionsColumn.ReadOnly = True
        Me.GridColumn44.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn44.OptionsFilter.AllowFilter = False
        Me.GridColumn44.Visible = True
        Me.GridColumn44.VisibleIndex = 6
        '
        'GridColumn45
        '
        Me.GridColumn45.Caption = "Ardocaddr1"
        Me.GridColumn45.FieldName = "Ardocaddr1"
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.OptionsColumn.AllowEdit = False
        Me.GridColumn45.OptionsColumn.AllowFocus = False
        Me.GridColumn45.OptionsColumn.ReadOnly = True
        Me.GridColumn45.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn45.OptionsFilter.AllowFilter = False
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 7
        '
        'GridColumn46
        '
        Me.GridColumn46.Caption = "Ardocaddr2"
        Me.GridColumn46.FieldName = "Ardocaddr2"
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.OptionsColumn.AllowEdit = False
        Me.GridColumn46.OptionsColumn.AllowFocus = False
        Me.GridColumn46.OptionsColumn.ReadOnly = True
        Me.GridColumn46.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn46.OptionsFilter.AllowFilter = False
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 8
        '
        'GridColumn47
        '
        Me.GridColumn47.Caption = "Aremail"
        Me.GridColumn47.FieldName = "Aremail"
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.OptionsColumn.AllowEdit = False
        Me.GridColumn47.OptionsColumn.AllowFocus = False
        Me.GridColumn47.OptionsColumn.ReadOnly = True
        Me.GridColumn47.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn47.OptionsFilter.AllowFilter = False
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 9
        '
        'GridColumn48
        '
        Me.GridColumn48.Caption = "Arwebsite"
        Me.GridColumn48.FieldName = "Arwebsite"
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.OptionsColumn.AllowEdit = False
        Me.GridColumn48.OptionsColumn.AllowFocus = False
        Me.GridColumn48.OptionsColumn.ReadOnly = True
        Me.GridColumn48.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn48.OptionsFilter.AllowFilter = False
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 10
        '
        'GridColumn49
        '
        Me.GridColumn49.Caption = "Arbirthday"
        Me.GridColumn49.FieldName = "Arbirthday"
        Me.GridColumn49.Name = "GridColumn49"
        Me.GridColumn49.OptionsColumn.AllowEdit = False
        Me.GridColumn49.OptionsColumn.AllowFocus = False
        Me.GridColumn49.OptionsColumn.ReadOnly = True
        Me.GridColumn49.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn49.OptionsFilter.AllowFilter = False
        Me.GridColumn49.Visible = True
        Me.GridColumn49.VisibleIndex = 11
        '
        'GridColumn50
        '
        Me.GridColumn50.Caption = "Arsex"
        Me.GridColumn50.FieldName = "Arsex"
        Me.GridColumn50.Name = "GridColumn50"
        Me.GridColumn50.OptionsColumn.AllowEdit = False
        Me.GridColumn50.OptionsColumn.AllowFocus = False
        Me.GridColumn50.OptionsColumn.ReadOnly = True
        Me.GridColumn50.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn50.OptionsFilter.AllowFilter = False
        Me.GridColumn50.Visible = True
        Me.GridColumn50.VisibleIndex = 12
        '
        'GridColumn51
        '
        Me.GridColumn51.Caption = "Arlevel"
        Me.GridColumn51.FieldName = "Arlevel"
        Me.GridColumn51.Name = "GridColumn51"
        Me.GridColumn51.OptionsColumn.AllowEdit = False
        Me.GridColumn51.OptionsColumn.AllowFocus = False
        Me.GridColumn51.OptionsColumn.ReadOnly = True
        Me.GridColumn51.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn51.OptionsFilter.AllowFilter = False
        Me.GridColumn51.Visible = True
        Me.GridColumn51.VisibleIndex = 13
        '
        'GridColumn52
        '
        Me.GridColumn52.Caption = "Arpricetype"
        Me.GridColumn52.FieldName = "Arpricetype"
        Me.GridColumn52.Name = "GridColumn52"
        Me.GridColumn52.OptionsColumn.AllowEdit = False
        Me.GridColumn52.OptionsColumn.AllowFocus = False
        Me.GridColumn52.OptionsColumn.ReadOnly = True
        Me.GridColumn52.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn52.OptionsFilter.AllowFilter = False
        Me.GridColumn52.Visible = True
        Me.GridColumn52.VisibleIndex = 14
        '
        'GridColumn53
        '
        Me.GridColumn53.Caption = "Arcreditmoney"
        Me.GridColumn53.FieldName = "Arcreditmoney"
        Me.GridColumn53.Name = "GridColumn53"
        Me.GridColumn53.OptionsColumn.AllowEdit = False
        Me.GridColumn53.OptionsColumn.AllowFocus = False
        Me.GridColumn53.OptionsColumn.ReadOnly = True
        Me.GridColumn53.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn53.OptionsFilter.AllowFilter = False
        Me.GridColumn53.Visible = True
        Me.GridColumn53.VisibleIndex = 15
        '
        'GridColumn54
        '
        Me.GridColumn54.Caption = "Arcreditday"
        Me.GridColumn54.FieldName = "Arcreditday"
        Me.GridColumn54.Name = "GridColumn54"
        Me.GridColumn54.OptionsColumn.AllowEdit = False
        Me.GridColumn54.OptionsColumn.AllowFocus = False
        Me.GridColumn54.OptionsColumn.ReadOnly = True
        Me.GridColumn54.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn54.OptionsFilter.AllowFilter = False
        Me.GridColumn54.Visible = True
        Me.GridColumn54.VisibleIndex = 16
        '
        'GridColumn55
        '
        Me.GridColumn55.Caption = "Armember"
        Me.GridColumn55.FieldName = "Armember"
        Me.GridColumn55.Name = "GridColumn55"
        Me.GridColumn55.OptionsColumn.AllowEdit = False
        Me.GridColumn55.OptionsColumn.AllowFocus = False
        Me.GridColumn55.OptionsColumn.ReadOnly = True
        Me.GridColumn55.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn55.OptionsFilter.AllowFilter = False
        Me.GridColumn55.Visible = True
        Me.GridColumn55.VisibleIndex = 17
        '
        'GridColumn56
        '
        Me.GridColumn56.Caption = "Arcomments"
        Me.GridColumn56.FieldName = "Arcomments"
        Me.GridColumn56.Name = "GridColumn56"
        Me.GridColumn56.OptionsColumn.AllowEdit = False
        Me.GridColumn56.OptionsColumn.AllowFocus = False
        Me.GridColumn56.OptionsColumn.ReadOnly = True
        Me.GridColumn56.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn56.OptionsFilter.AllowFilter = False
        Me.GridColumn56.Visible = True
        Me.GridColumn56.VisibleIndex = 18
        '
        'GridColumn57
        '
        Me.GridColumn57.Caption = "Arpicture"
        Me.GridColumn57.FieldName = "Arpicture"
        Me.GridColumn57.Name = "GridColumn57"
        Me.GridColumn57.OptionsColumn.AllowEdit = False
        Me.GridColumn57.OptionsColumn.AllowFocus = False
        Me.GridColumn57.OptionsColumn.ReadOnly = True
        Me.GridColumn57.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn57.OptionsFilter.AllowFilter = False
        Me.GridColumn57.Visible = True
        Me.GridColumn57.VisibleIndex = 19
        '
        'GridColumn58
        '
        Me.GridColumn58.Caption = "Latitude"
        Me.GridColumn58.FieldName = "Latitude"
        Me.GridColumn58.Name = "GridColumn58"
        Me.GridColumn58.OptionsColumn.AllowEdit = False
        Me.GridColumn58.OptionsColumn.AllowFocus = False
        Me.GridColumn58.OptionsColumn.ReadOnly = True
        Me.GridColumn58.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn58.OptionsFilter.AllowFilter = False
        Me.GridColumn58.Visible = True
        Me.GridColumn58.VisibleIndex = 20
        '
        'GridColumn59
        '
        Me.GridColumn59.Caption = "Longitude"
        Me.GridColumn59.FieldName = "Longitude"
        Me.GridColumn59.Name = "GridColumn59"
        Me.GridColumn59.OptionsColumn.AllowEdit = False
        Me.GridColumn59.OptionsColumn.AllowFocus = False
        Me.GridColumn59.OptionsColumn.ReadOnly = True
        Me.GridColumn59.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn59.OptionsFilter.AllowFilter = False
        Me.GridColumn59.Visible = True
        Me.GridColumn59.VisibleIndex = 21
        '
        'GridColumn60
        '
        Me.GridColumn60.Caption = "Artaxid"
        Me.GridColumn60.FieldName = "Artaxid"
        Me.GridColumn60.Name = "GridColumn60"
        Me.GridColumn60.OptionsColumn.AllowEdit = False
        Me.GridColumn60.OptionsColumn.AllowFocus = False
        Me.GridColumn60.OptionsColumn.ReadOnly = True
        Me.GridColumn60.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn60.OptionsFilter.AllowFilter = False
        Me.GridColumn60.Visible = True
        Me.GridColumn60.VisibleIndex = 22
        '
        'GridColumn61
        '
        Me.GridColumn61.Caption = "Arbranchcode"
        Me.GridColumn61.FieldName = "Arbranchcode"
        Me.GridColumn61.Name = "GridColumn61"
        Me.GridColumn61.OptionsColumn.AllowEdit = False
        Me.GridColumn61.OptionsColumn.AllowFocus = False
        Me.GridColumn61.OptionsColumn.ReadOnly = True
        Me.GridColumn61.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn61.OptionsFilter.AllowFilter = False
        Me.GridColumn61.Visible = True
        Me.GridColumn61.VisibleIndex = 23
        '
        'RepositoryItemComboBox15
        '
        Me.RepositoryItemComboBox15.AutoHeight = False
        Me.RepositoryItemComboBox15.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox15.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox15.Name = "RepositoryItemComboBox15"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.GridControlArcontact)
        Me.TabPage6.Location = New System.Drawing.Point(4, 23)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1727, 643)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "Arcontact"
        '
        'GridControlArcontact
        '
        Me.GridControlArcontact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlArcontact.Location = New System.Drawing.Point(3, 3)
        Me.GridControlArcontact.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlArcontact.MainView = Me.GridViewArcontact
        Me.GridControlArcontact.Name = "GridControlArcontact"
        Me.GridControlArcontact.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox16})
        Me.GridControlArcontact.Size = New System.Drawing.Size(1721, 637)
        Me.GridControlArcontact.TabIndex = 24
        Me.GridControlArcontact.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewArcontact})
        '
        'GridViewArcontact
        '
        Me.GridViewArcontact.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcontact.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArcontact.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcontact.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArcontact.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewArcontact.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArcontact.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewArcontact.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArcontact.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArcontact.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewArcontact.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewArcontact.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewArcontact.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcontact.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArcontact.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcontact.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArcontact.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewArcontact.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArcontact.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewArcontact.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewArcontact.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewArcontact.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewArcontact.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArcontact.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcontact.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArcontact.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcontact.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArcontact.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewArcontact.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcontact.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcontact.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewArcontact.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcontact.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcontact.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewArcontact.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArcontact.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcontact.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcontact.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArcontact.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewArcontact.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewArcontact.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewArcontact.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcontact.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArcontact.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArcontact.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArcontact.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewArcontact.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArcontact.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArcontact.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArcontact.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewArcontact.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArcontact.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArcontact.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewArcontact.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcontact.Appearance.Row.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.Row.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewArcontact.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewArcontact.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArcontact.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewArcontact.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewArcontact.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArcontact.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewArcontact.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn62, Me.GridColumn63, Me.GridColumn64, Me.GridColumn65, Me.GridColumn66, Me.GridColumn67, Me.GridColumn68})
        Me.GridViewArcontact.GridControl = Me.GridControlArcontact
        Me.GridViewArcontact.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewArcontact.Name = "GridViewArcontact"
        Me.GridViewArcontact.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewArcontact.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewArcontact.OptionsCustomization.AllowGroup = False
        Me.GridViewArcontact.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewArcontact.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewArcontact.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewArcontact.OptionsView.ShowGroupPanel = False
        Me.GridViewArcontact.OptionsView.ShowIndicator = False
        Me.GridViewArcontact.PaintStyleName = "Office2003"
        Me.GridViewArcontact.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'GridColumn62
        '
        Me.GridColumn62.Caption = "Arcode"
        Me.GridColumn62.FieldName = "Arcode"
        Me.GridColumn62.Name = "GridColumn62"
        Me.GridColumn62.OptionsColumn.AllowEdit = False
        Me.GridColumn62.OptionsColumn.AllowFocus = False
        Me.GridColumn62.OptionsColumn.ReadOnly = True
        Me.GridColumn62.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn62.OptionsFilter.AllowFilter = False
        Me.GridColumn62.Visible = True
        Me.GridColumn62.VisibleIndex = 0
        Me.GridColumn62.Width = 73
        '
        'GridColumn63
        '
        Me.GridColumn63.Caption = "Arcontacttitle"
        Me.GridColumn63.FieldName = "Arcontacttitle"
        Me.GridColumn63.Name = "GridColumn63"
        Me.GridColumn63.OptionsColumn.AllowEdit = False
        Me.GridColumn63.OptionsColumn.AllowFocus = False
        Me.GridColumn63.OptionsColumn.ReadOnly = True
        Me.GridColumn63.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn63.OptionsFilter.AllowFilter = False
        Me.GridColumn63.Visible = True
        Me.GridColumn63.VisibleIndex = 1
        '
        'GridColumn64
        '
        Me.GridColumn64.Caption = "Arcontactname"
        Me.GridColumn64.FieldName = "Arcontactname"
        Me.GridColumn64.Name = "GridColumn64"
        Me.GridColumn64.OptionsColumn.AllowEdit = False
        Me.GridColumn64.OptionsColumn.AllowFocus = False
        Me.GridColumn64.OptionsColumn.ReadOnly = True
        Me.GridColumn64.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn64.OptionsFilter.AllowFilter = False
        Me.GridColumn64.Visible = True
        Me.GridColumn64.VisibleIndex = 2
        '
        'GridColumn65
        '
        Me.GridColumn65.Caption = "Arcontactposition"
        Me.GridColumn65.FieldName = "Arcontactposition"
        Me.GridColumn65.Name = "GridColumn65"
        Me.GridColumn65.OptionsColumn.AllowEdit = False
        Me.GridColumn65.OptionsColumn.AllowFocus = False
        Me.GridColumn65.OptionsColumn.ReadOnly = True
        Me.GridColumn65.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn65.OptionsFilter.AllowFilter = False
        Me.GridColumn65.Visible = True
        Me.GridColumn65.VisibleIndex = 3
        '
        'GridColumn66
        '
        Me.GridColumn66.Caption = "Arcontactbirthday"
        Me.GridColumn66.FieldName = "Arcontactbirthday"
        Me.GridColumn66.Name = "GridColumn66"
        Me.GridColumn66.OptionsColumn.AllowEdit = False
        Me.GridColumn66.OptionsColumn.AllowFocus = False
        Me.GridColumn66.OptionsColumn.ReadOnly = True
        Me.GridColumn66.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn66.OptionsFilter.AllowFilter = False
        Me.GridColumn66.Visible = True
        Me.GridColumn66.VisibleIndex = 4
        '
        'GridColumn67
        '
        Me.GridColumn67.Caption = "Arcontacttel"
        Me.GridColumn67.FieldName = "Arcontacttel"
        Me.GridColumn67.Name = "GridColumn67"
        Me.GridColumn67.OptionsColumn.AllowEdit = False
        Me.GridColumn67.OptionsColumn.AllowFocus = False
        Me.GridColumn67.OptionsColumn.ReadOnly = True
        Me.GridColumn67.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn67.OptionsFilter.AllowFilter = False
        Me.GridColumn67.Visible = True
        Me.GridColumn67.VisibleIndex = 5
        '
        'GridColumn68
        '
        Me.GridColumn68.Caption = "Arcontactmail"
        Me.GridColumn68.FieldName = "Arcontactmail"
        Me.GridColumn68.Name = "GridColumn68"
        Me.GridColumn68.OptionsColumn.AllowEdit = False
        Me.GridColumn68.OptionsColumn.AllowFocus = False
        Me.GridColumn68.OptionsColumn.ReadOnly = True
        Me.GridColumn68.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn68.OptionsFilter.AllowFilter = False
        Me.GridColumn68.Visible = True
        Me.GridColumn68.VisibleIndex = 6
        '
        'RepositoryItemComboBox16
        '
        Me.RepositoryItemComboBox16.AutoHeight = False
        Me.RepositoryItemComboBox16.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox16.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox16.Name = "RepositoryItemComboBox16"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.Controls.Add(Me.GridControlArgroupcode)
        Me.TabPage7.Location = New System.Drawing.Point(4, 23)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(1727, 643)
        Me.TabPage7.TabIndex = 7
        Me.TabPage7.Text = "Argroupcode"
        '
        'GridControlArgroupcode
        '
        Me.GridControlArgroupcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlArgroupcode.Location = New System.Drawing.Point(3, 3)
        Me.GridControlArgroupcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlArgroupcode.MainView = Me.GridViewArgroupcode
        Me.GridControlArgroupcode.Name = "GridControlArgroupcode"
        Me.GridControlArgroupcode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox17})
        Me.GridControlArgroupcode.Size = New System.Drawing.Size(1721, 637)
        Me.GridControlArgroupcode.TabIndex = 25
        Me.GridControlArgroupcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewArgroupcode})
        '
        'GridViewArgroupcode
        '
        Me.GridViewArgroupcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArgroupcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewArgroupcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArgroupcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewArgroupcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewArgroupcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArgroupcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewArgroupcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewArgroupcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewArgroupcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArgroupcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArgroupcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewArgroupcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewArgroupcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewArgroupcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewArgroupcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewArgroupcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewArgroupcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArgroupcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewArgroupcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArgroupcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewArgroupcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewArgroupcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewArgroupcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewArgroupcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArgroupcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewArgroupcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewArgroupcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArgroupcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewArgroupcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn69, Me.GridColumn70})
        Me.GridViewArgroupcode.GridControl = Me.GridControlArgroupcode
        Me.GridViewArgroupcode.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewArgroupcode.Name = "GridViewArgroupcode"
        Me.GridViewArgroupcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewArgroupcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewArgroupcode.OptionsCustomization.AllowGroup = False
        Me.GridViewArgroupcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewArgroupcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewArgroupcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewArgroupcode.OptionsView.ShowGroupPanel = False
        Me.GridViewArgroupcode.OptionsView.ShowIndicator = False
        Me.GridViewArgroupcode.PaintStyleName = "Office2003"
        Me.GridViewArgroupcode.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'GridColumn69
        '
        Me.GridColumn69.Caption = "Argroupcode"
        Me.GridColumn69.FieldName = "Argroupcode"
        Me.GridColumn69.Name = "GridColumn69"
        Me.GridColumn69.OptionsColumn.AllowEdit = False
        Me.GridColumn69.OptionsColumn.AllowFocus = False
        Me.GridColumn69.OptionsColumn.ReadOnly = True
        Me.GridColumn69.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn69.OptionsFilter.AllowFilter = False
        Me.GridColumn69.Visible = True
        Me.GridColumn69.VisibleIndex = 0
        Me.GridColumn69.Width = 225
        '
        'GridColumn70
        '
        Me.GridColumn70.Caption = "Argroupdes"
        Me.GridColumn70.FieldName = "Argroupdes"
        Me.GridColumn70.Name = "GridColumn70"
        Me.GridColumn70.OptionsColumn.AllowEdit = False
        Me.GridColumn70.OptionsColumn.AllowFocus = False
        Me.GridColumn70.OptionsColumn.ReadOnly = True
        Me.GridColumn70.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn70.OptionsFilter.AllowFilter = False
        Me.GridColumn70.Visible = True
        Me.GridColumn70.VisibleIndex = 1
        Me.GridColumn70.Width = 606
        '
        'RepositoryItemComboBox17
        '
        Me.RepositoryItemComboBox17.AutoHeight = False
    End Sub

End Class
