<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_branchcode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_branchcode))
        Me.BtnSet = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.TxtLocationcode = New System.Windows.Forms.Label()
        Me.CheckBoxRunsametaxdoc = New System.Windows.Forms.CheckBox()
        Me.TxtBranchname = New System.Windows.Forms.TextBox()
        Me.ComboBranchNo = New System.Windows.Forms.ComboBox()
        Me.LbLocationcode = New System.Windows.Forms.Label()
        Me.LbBranchNo = New System.Windows.Forms.Label()
        Me.LbBranchname = New System.Windows.Forms.Label()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.BranchNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Branchname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locationcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Runsametaxdoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpMapriceA = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpMapriceB = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpMapriceC = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpMapriceD = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpMapriceE = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpMacut = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.LbCurrbranchNo = New System.Windows.Forms.Label()
        Me.TxtCurrbranchNo = New System.Windows.Forms.Label()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMapriceE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMacut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnSet
        '
        Me.BtnSet.Image = CType(resources.GetObject("BtnSet.Image"), System.Drawing.Image)
        Me.BtnSet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSet.Location = New System.Drawing.Point(870, 150)
        Me.BtnSet.Name = "BtnSet"
        Me.BtnSet.Size = New System.Drawing.Size(99, 52)
        Me.BtnSet.TabIndex = 170
        Me.BtnSet.TabStop = False
        Me.BtnSet.Text = "ตั้งค่าสาขา"
        Me.BtnSet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSet.UseVisualStyleBackColor = True
        '
        'BtnDelete
        '
        Me.BtnDelete.Image = CType(resources.GetObject("BtnDelete.Image"), System.Drawing.Image)
        Me.BtnDelete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDelete.Location = New System.Drawing.Point(870, 92)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(99, 52)
        Me.BtnDelete.TabIndex = 169
        Me.BtnDelete.TabStop = False
        Me.BtnDelete.Text = "ลดสาขา"
        Me.BtnDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnAdd
        '
        Me.BtnAdd.Image = CType(resources.GetObject("BtnAdd.Image"), System.Drawing.Image)
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAdd.Location = New System.Drawing.Point(870, 34)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(99, 52)
        Me.BtnAdd.TabIndex = 168
        Me.BtnAdd.TabStop = False
        Me.BtnAdd.Text = "เพิ่มสาขา"
        Me.BtnAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'TxtLocationcode
        '
        Me.TxtLocationcode.AutoSize = True
        Me.TxtLocationcode.Location = New System.Drawing.Point(343, 125)
        Me.TxtLocationcode.Name = "TxtLocationcode"
        Me.TxtLocationcode.Size = New System.Drawing.Size(21, 13)
        Me.TxtLocationcode.TabIndex = 167
        Me.TxtLocationcode.Text = "XX"
        '
        'CheckBoxRunsametaxdoc
        '
        Me.CheckBoxRunsametaxdoc.AutoSize = True
        Me.CheckBoxRunsametaxdoc.Location = New System.Drawing.Point(346, 159)
        Me.CheckBoxRunsametaxdoc.Name = "CheckBoxRunsametaxdoc"
        Me.CheckBoxRunsametaxdoc.Size = New System.Drawing.Size(222, 17)
        Me.CheckBoxRunsametaxdoc.TabIndex = 165
        Me.CheckBoxRunsametaxdoc.Text = "เลขที่ใบกำกับภาษีใช้เลขที่เดียวกันทุกสาขา"
        Me.CheckBoxRunsametaxdoc.UseVisualStyleBackColor = True
        '
        'TxtBranchname
        '
        Me.TxtBranchname.Location = New System.Drawing.Point(346, 92)
        Me.TxtBranchname.MaxLength = 200
        Me.TxtBranchname.Name = "TxtBranchname"
        Me.TxtBranchname.Size = New System.Drawing.Size(350, 20)
        Me.TxtBranchname.TabIndex = 163
        '
        'ComboBranchNo
        '
        Me.ComboBranchNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBranchNo.FormattingEnabled = True
        Me.ComboBranchNo.Location = New System.Drawing.Point(346, 61)
        Me.ComboBranchNo.Name = "ComboBranchNo"
        Me.ComboBranchNo.Size = New System.Drawing.Size(190, 21)
        Me.ComboBranchNo.TabIndex = 162
        '
        'LbLocationcode
        '
        Me.LbLocationcode.AutoSize = True
        Me.LbLocationcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbLocationcode.Location = New System.Drawing.Point(264, 125)
        Me.LbLocationcode.Name = "LbLocationcode"
        Me.LbLocationcode.Size = New System.Drawing.Size(64, 13)
        Me.LbLocationcode.TabIndex = 161
        Me.LbLocationcode.Text = "รหัสคลังหลัก"
        '
        'LbBranchNo
        '
        Me.LbBranchNo.AutoSize = True
        Me.LbBranchNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBranchNo.Location = New System.Drawing.Point(264, 64)
        Me.LbBranchNo.Name = "LbBranchNo"
        Me.LbBranchNo.Size = New System.Drawing.Size(48, 13)
        Me.LbBranchNo.TabIndex = 33
        Me.LbBranchNo.Text = "รหัสสาขา"
        '
        'LbBranchname
        '
        Me.LbBranchname.AutoSize = True
        Me.LbBranchname.Location = New System.Drawing.Point(264, 95)
        Me.LbBranchname.Name = "LbBranchname"
        Me.LbBranchname.Size = New System.Drawing.Size(42, 13)
        Me.LbBranchname.TabIndex = 32
        Me.LbBranchname.Text = "ชื่อสาขา"
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 241)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpMapriceA, Me.RpMapriceB, Me.RpMapriceC, Me.RpMapriceD, Me.RpMapriceE, Me.RpMacut})
        Me.GridControl.Size = New System.Drawing.Size(979, 256)
        Me.GridControl.TabIndex = 23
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
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterCloseButton.ForeColor = System.Drawing.Color.Black
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterCloseButton.Options.UseBackColor = True
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterCloseButton.Options.UseBorderColor = True
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterCloseButton.Options.UseForeColor = True
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterPanel.ForeColor = System.Drawing.Color.White
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterPanel.Options.UseBackColor = True
        CType(Me.GridView.Appearance, DevExpress.XtraGrid.Views.Base.ColumnViewAppearances).FilterPanel.Options.UseForeColor = True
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.BranchNo, Me.Branchname, Me.Locationcode, Me.Runsametaxdoc})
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
        'BranchNo
        '
        Me.BranchNo.Caption = "รหัสสาขา"
        Me.BranchNo.FieldName = "BranchNo"
        Me.BranchNo.Name = "BranchNo"
        Me.BranchNo.OptionsColumn.AllowEdit = False
        Me.BranchNo.OptionsColumn.AllowFocus = False
        Me.BranchNo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BranchNo.Visible = True
        Me.BranchNo.VisibleIndex = 0
        Me.BranchNo.Width = 229
        '
        'Branchname
        '
        Me.Branchname.Caption = "ชื่อสาขา"
        Me.Branchname.FieldName = "Branchname"
        Me.Branchname.Name = "Branchname"
        Me.Branchname.OptionsColumn.AllowEdit = False
        Me.Branchname.OptionsColumn.AllowFocus = False
        Me.Branchname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Branchname.OptionsFilter.AllowAutoFilter = False
        Me.Branchname.OptionsFilter.AllowFilter = False
        Me.Branchname.Visible = True
        Me.Branchname.VisibleIndex = 1
        Me.Branchname.Width = 384
        '
        'Locationcode
        '
        Me.Locationcode.Caption = "รหัสคลังหลัก"
        Me.Locationcode.FieldName = "Locationcode"
        Me.Locationcode.Name = "Locationcode"
        Me.Locationcode.OptionsColumn.AllowEdit = False
        Me.Locationcode.OptionsColumn.AllowFocus = False
        Me.Locationcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Locationcode.Visible = True
        Me.Locationcode.VisibleIndex = 2
        Me.Locationcode.Width = 235
        '
        'Runsametaxdoc
        '
        Me.Runsametaxdoc.Caption = "Runsametaxdoc"
        Me.Runsametaxdoc.FieldName = "Runsametaxdoc"
        Me.Runsametaxdoc.Name = "Runsametaxdoc"
        '
        'RpMapriceA
        '
        Me.RpMapriceA.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMapriceA.AutoHeight = False
        Me.RpMapriceA.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceA.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpMapriceA.DisplayFormat.FormatString = "n2"
        Me.RpMapriceA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceA.EditFormat.FormatString = "n2"
        Me.RpMapriceA.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceA.Mask.EditMask = "n2"
        Me.RpMapriceA.Name = "RpMapriceA"
        '
        'RpMapriceB
        '
        Me.RpMapriceB.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMapriceB.AutoHeight = False
        Me.RpMapriceB.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceB.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpMapriceB.DisplayFormat.FormatString = "n2"
        Me.RpMapriceB.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceB.EditFormat.FormatString = "n2"
        Me.RpMapriceB.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceB.Mask.EditMask = "n2"
        Me.RpMapriceB.Name = "RpMapriceB"
        '
        'RpMapriceC
        '
        Me.RpMapriceC.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMapriceC.AutoHeight = False
        Me.RpMapriceC.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceC.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpMapriceC.DisplayFormat.FormatString = "n2"
        Me.RpMapriceC.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceC.EditFormat.FormatString = "n2"
        Me.RpMapriceC.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceC.Mask.EditMask = "n2"
        Me.RpMapriceC.Name = "RpMapriceC"
        '
        'RpMapriceD
        '
        Me.RpMapriceD.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMapriceD.AutoHeight = False
        Me.RpMapriceD.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceD.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpMapriceD.DisplayFormat.FormatString = "n2"
        Me.RpMapriceD.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceD.EditFormat.FormatString = "n2"
        Me.RpMapriceD.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceD.Mask.EditMask = "n2"
        Me.RpMapriceD.Name = "RpMapriceD"
        '
        'RpMapriceE
        '
        Me.RpMapriceE.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMapriceE.AutoHeight = False
        Me.RpMapriceE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMapriceE.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpMapriceE.DisplayFormat.FormatString = "n2"
        Me.RpMapriceE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceE.EditFormat.FormatString = "n2"
        Me.RpMapriceE.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMapriceE.Mask.EditMask = "n2"
        Me.RpMapriceE.Name = "RpMapriceE"
        '
        'RpMacut
        '
        Me.RpMacut.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpMacut.AutoHeight = False
        Me.RpMacut.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMacut.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.RpMacut.DisplayFormat.FormatString = "n2"
        Me.RpMacut.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMacut.EditFormat.FormatString = "n2"
        Me.RpMacut.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMacut.Mask.EditMask = "n2"
        Me.RpMacut.Name = "RpMacut"
        '
        'LbCurrbranchNo
        '
        Me.LbCurrbranchNo.AutoSize = True
        Me.LbCurrbranchNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCurrbranchNo.Location = New System.Drawing.Point(8, 516)
        Me.LbCurrbranchNo.Name = "LbCurrbranchNo"
        Me.LbCurrbranchNo.Size = New System.Drawing.Size(106, 13)
        Me.LbCurrbranchNo.TabIndex = 171
        Me.LbCurrbranchNo.Text = "สาขาที่ทำงานปัจจุบัน :"
        '
        'TxtCurrbranchNo
        '
        Me.TxtCurrbranchNo.AutoSize = True
        Me.TxtCurrbranchNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtCurrbranchNo.ForeColor = System.Drawing.Color.Red
        Me.TxtCurrbranchNo.Location = New System.Drawing.Point(120, 516)
        Me.TxtCurrbranchNo.Name = "TxtCurrbranchNo"
        Me.TxtCurrbranchNo.Size = New System.Drawing.Size(28, 13)
        Me.TxtCurrbranchNo.TabIndex = 172
        Me.TxtCurrbranchNo.Text = "XXX"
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
        Me.TabControl.Size = New System.Drawing.Size(1004, 576)
        Me.TabControl.TabIndex = 173
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.BtnSet)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtCurrbranchNo)
        Me.TabPage1.Controls.Add(Me.ComboBranchNo)
        Me.TabPage1.Controls.Add(Me.LbCurrbranchNo)
        Me.TabPage1.Controls.Add(Me.BtnDelete)
        Me.TabPage1.Controls.Add(Me.LbBranchname)
        Me.TabPage1.Controls.Add(Me.BtnAdd)
        Me.TabPage1.Controls.Add(Me.LbBranchNo)
        Me.TabPage1.Controls.Add(Me.TxtLocationcode)
        Me.TabPage1.Controls.Add(Me.LbLocationcode)
        Me.TabPage1.Controls.Add(Me.CheckBoxRunsametaxdoc)
        Me.TabPage1.Controls.Add(Me.TxtBranchname)
        Me.TabPage1.Controls.Add(Me.ShapeContainer1)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 549)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ตั้งค่าสาขาการทำงาน"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(990, 543)
        Me.ShapeContainer1.TabIndex = 173
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.RectangleShape1.Location = New System.Drawing.Point(6, 14)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(977, 207)
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_branchcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_branchcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการตั้งค่าสาขา"
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMapriceE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMacut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LbBranchname As System.Windows.Forms.Label
    Friend WithEvents LbBranchNo As System.Windows.Forms.Label
    Friend WithEvents LbLocationcode As System.Windows.Forms.Label
    Friend WithEvents ComboBranchNo As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxRunsametaxdoc As System.Windows.Forms.CheckBox
    Friend WithEvents TxtBranchname As System.Windows.Forms.TextBox
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BranchNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Branchname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpMacut As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpMapriceA As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpMapriceB As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpMapriceC As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpMapriceD As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpMapriceE As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Locationcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Runsametaxdoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtLocationcode As System.Windows.Forms.Label
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnSet As System.Windows.Forms.Button
    Friend WithEvents LbCurrbranchNo As System.Windows.Forms.Label
    Friend WithEvents TxtCurrbranchNo As System.Windows.Forms.Label
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
