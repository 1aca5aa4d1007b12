<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_seekdata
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_seekdata))
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnUp = New System.Windows.Forms.Button()
        Me.BtnDown = New System.Windows.Forms.Button()
        Me.GridControlStcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewStcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Stcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpQuan = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RpPrice = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RpReduceitemmoney = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.BtnKey = New System.Windows.Forms.Button()
        Me.TxtSeek = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GridControlArcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewArcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Arcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridControlPersoncode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewPersoncode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Personcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Personname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit7 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit8 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit9 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbStremain = New System.Windows.Forms.Label()
        Me.LabelRemain = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.GridControlStcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewStcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GridControlArcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewArcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlPersoncode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewPersoncode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnExit
        '
        Me.BtnExit.ForeColor = System.Drawing.Color.Black
        Me.BtnExit.Image = CType(resources.GetObject("BtnExit.Image"), System.Drawing.Image)
        Me.BtnExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExit.Location = New System.Drawing.Point(357, 361)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(327, 56)
        Me.BtnExit.TabIndex = 8
        Me.BtnExit.TabStop = False
        Me.BtnExit.Text = "ยกเลิก"
        Me.BtnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.ForeColor = System.Drawing.Color.Black
        Me.BtnOK.Image = CType(resources.GetObject("BtnOK.Image"), System.Drawing.Image)
        Me.BtnOK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnOK.Location = New System.Drawing.Point(6, 361)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(345, 56)
        Me.BtnOK.TabIndex = 7
        Me.BtnOK.TabStop = False
        Me.BtnOK.Text = "ตกลง"
        Me.BtnOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnUp
        '
        Me.BtnUp.Image = CType(resources.GetObject("BtnUp.Image"), System.Drawing.Image)
        Me.BtnUp.Location = New System.Drawing.Point(582, 56)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(48, 48)
        Me.BtnUp.TabIndex = 4
        Me.BtnUp.TabStop = False
        Me.BtnUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnUp.UseVisualStyleBackColor = True
        '
        'BtnDown
        '
        Me.BtnDown.Image = CType(resources.GetObject("BtnDown.Image"), System.Drawing.Image)
        Me.BtnDown.Location = New System.Drawing.Point(636, 56)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(48, 48)
        Me.BtnDown.TabIndex = 5
        Me.BtnDown.TabStop = False
        Me.BtnDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDown.UseVisualStyleBackColor = True
        '
        'GridControlStcode
        '
        Me.GridControlStcode.Location = New System.Drawing.Point(6, 106)
        Me.GridControlStcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlStcode.MainView = Me.GridViewStcode
        Me.GridControlStcode.Name = "GridControlStcode"
        Me.GridControlStcode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpQuan, Me.RpPrice, Me.RpReduceitemmoney, Me.RepositoryItemTextEdit1})
        Me.GridControlStcode.Size = New System.Drawing.Size(678, 249)
        Me.GridControlStcode.TabIndex = 6
        Me.GridControlStcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewStcode})
        '
        'GridViewStcode
        '
        Me.GridViewStcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewStcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewStcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewStcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewStcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewStcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewStcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStcode.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewStcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewStcode.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewStcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewStcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewStcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.Row.Options.UseFont = True
        Me.GridViewStcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewStcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewStcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewStcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewStcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stcode, Me.Stdes})
        Me.GridViewStcode.GridControl = Me.GridControlStcode
        Me.GridViewStcode.Name = "GridViewStcode"
        Me.GridViewStcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewStcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewStcode.OptionsCustomization.AllowGroup = False
        Me.GridViewStcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewStcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewStcode.OptionsView.ShowGroupPanel = False
        Me.GridViewStcode.OptionsView.ShowIndicator = False
        Me.GridViewStcode.PaintStyleName = "Office2003"
        Me.GridViewStcode.RowHeight = 29
        Me.GridViewStcode.ScrollStyle = DevExpress.XtraGrid.Views.Grid.ScrollStyleFlags.LiveVertScroll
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
        Me.Stcode.Width = 134
        '
        'Stdes
        '
        Me.Stdes.Caption = "รายละเอียด"
        Me.Stdes.FieldName = "Stdes"
        Me.Stdes.Name = "Stdes"
        Me.Stdes.OptionsColumn.AllowEdit = False
        Me.Stdes.OptionsColumn.AllowFocus = False
        Me.Stdes.OptionsFilter.AllowAutoFilter = False
        Me.Stdes.OptionsFilter.AllowFilter = False
        Me.Stdes.Visible = True
        Me.Stdes.VisibleIndex = 1
        Me.Stdes.Width = 412
        '
        'RpQuan
        '
        Me.RpQuan.AutoHeight = False
        Me.RpQuan.DisplayFormat.FormatString = "n2"
        Me.RpQuan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.EditFormat.FormatString = "n2"
        Me.RpQuan.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.Name = "RpQuan"
        '
        'RpPrice
        '
        Me.RpPrice.AutoHeight = False
        Me.RpPrice.DisplayFormat.FormatString = "n2"
        Me.RpPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.EditFormat.FormatString = "n2"
        Me.RpPrice.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.Name = "RpPrice"
        '
        'RpReduceitemmoney
        '
        Me.RpReduceitemmoney.AutoHeight = False
        Me.RpReduceitemmoney.DisplayFormat.FormatString = "n2"
        Me.RpReduceitemmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduceitemmoney.EditFormat.FormatString = "n2"
        Me.RpReduceitemmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduceitemmoney.Name = "RpReduceitemmoney"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'BtnClear
        '
        Me.BtnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnClear.Image = CType(resources.GetObject("BtnClear.Image"), System.Drawing.Image)
        Me.BtnClear.Location = New System.Drawing.Point(474, 56)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(48, 48)
        Me.BtnClear.TabIndex = 2
        Me.BtnClear.TabStop = False
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'BtnKey
        '
        Me.BtnKey.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnKey.Image = CType(resources.GetObject("BtnKey.Image"), System.Drawing.Image)
        Me.BtnKey.Location = New System.Drawing.Point(528, 56)
        Me.BtnKey.Name = "BtnKey"
        Me.BtnKey.Size = New System.Drawing.Size(48, 48)
        Me.BtnKey.TabIndex = 3
        Me.BtnKey.TabStop = False
        Me.BtnKey.UseVisualStyleBackColor = True
        '
        'TxtSeek
        '
        Me.TxtSeek.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSeek.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtSeek.Location = New System.Drawing.Point(6, 60)
        Me.TxtSeek.Name = "TxtSeek"
        Me.TxtSeek.Size = New System.Drawing.Size(408, 40)
        Me.TxtSeek.TabIndex = 0
        '
        'BtnSeek
        '
        Me.BtnSeek.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(420, 56)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(48, 48)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 48)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(279, 19)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(113, 20)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "ค้นหารหัสพนักงาน"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(138, 19)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(98, 20)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "ค้นหารหัสลูกค้า"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ค้นหารหัสสินค้า"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GridControlArcode
        '
        Me.GridControlArcode.Location = New System.Drawing.Point(6, 106)
        Me.GridControlArcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlArcode.MainView = Me.GridViewArcode
        Me.GridControlArcode.Name = "GridControlArcode"
        Me.GridControlArcode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit2, Me.RepositoryItemTextEdit3, Me.RepositoryItemTextEdit4, Me.RepositoryItemTextEdit5})
        Me.GridControlArcode.Size = New System.Drawing.Size(678, 249)
        Me.GridControlArcode.TabIndex = 10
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
        Me.GridViewArcode.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewArcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewArcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewArcode.Appearance.HeaderPanel.Options.UseFont = True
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
        Me.GridViewArcode.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewArcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewArcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.Row.Options.UseFont = True
        Me.GridViewArcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewArcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewArcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewArcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewArcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewArcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewArcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewArcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Arcode, Me.Arname})
        Me.GridViewArcode.GridControl = Me.GridControlArcode
        Me.GridViewArcode.Name = "GridViewArcode"
        Me.GridViewArcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewArcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewArcode.OptionsCustomization.AllowGroup = False
        Me.GridViewArcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewArcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewArcode.OptionsView.ShowGroupPanel = False
        Me.GridViewArcode.OptionsView.ShowIndicator = False
        Me.GridViewArcode.PaintStyleName = "Office2003"
        Me.GridViewArcode.RowHeight = 29
        Me.GridViewArcode.ScrollStyle = DevExpress.XtraGrid.Views.Grid.ScrollStyleFlags.LiveVertScroll
        '
        'Arcode
        '
        Me.Arcode.Caption = "รหัสลูกค้า"
        Me.Arcode.FieldName = "Arcode"
        Me.Arcode.Name = "Arcode"
        Me.Arcode.OptionsColumn.AllowEdit = False
        Me.Arcode.OptionsColumn.AllowFocus = False
        Me.Arcode.Visible = True
        Me.Arcode.VisibleIndex = 0
        Me.Arcode.Width = 134
        '
        'Arname
        '
        Me.Arname.Caption = "ชื่อ"
        Me.Arname.FieldName = "Arname"
        Me.Arname.Name = "Arname"
        Me.Arname.OptionsColumn.AllowEdit = False
        Me.Arname.OptionsColumn.AllowFocus = False
        Me.Arname.OptionsFilter.AllowAutoFilter = False
        Me.Arname.OptionsFilter.AllowFilter = False
        Me.Arname.Visible = True
        Me.Arname.VisibleIndex = 1
        Me.Arname.Width = 412
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit2.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit2.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'RepositoryItemTextEdit3
        '
        Me.RepositoryItemTextEdit3.AutoHeight = False
        Me.RepositoryItemTextEdit3.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit3.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit3.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        '
        'RepositoryItemTextEdit4
        '
        Me.RepositoryItemTextEdit4.AutoHeight = False
        Me.RepositoryItemTextEdit4.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit4.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit4.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit4.Name = "RepositoryItemTextEdit4"
        '
        'RepositoryItemTextEdit5
        '
        Me.RepositoryItemTextEdit5.AutoHeight = False
        Me.RepositoryItemTextEdit5.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit5.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit5.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit5.Name = "RepositoryItemTextEdit5"
        '
        'GridControlPersoncode
        '
        Me.GridControlPersoncode.Location = New System.Drawing.Point(6, 106)
        Me.GridControlPersoncode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlPersoncode.MainView = Me.GridViewPersoncode
        Me.GridControlPersoncode.Name = "GridControlPersoncode"
        Me.GridControlPersoncode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit6, Me.RepositoryItemTextEdit7, Me.RepositoryItemTextEdit8, Me.RepositoryItemTextEdit9})
        Me.GridControlPersoncode.Size = New System.Drawing.Size(678, 249)
        Me.GridControlPersoncode.TabIndex = 11
        Me.GridControlPersoncode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewPersoncode})
        '
        'GridViewPersoncode
        '
        Me.GridViewPersoncode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPersoncode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPersoncode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPersoncode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPersoncode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewPersoncode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPersoncode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewPersoncode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPersoncode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPersoncode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewPersoncode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewPersoncode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewPersoncode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPersoncode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPersoncode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPersoncode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPersoncode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewPersoncode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewPersoncode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewPersoncode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewPersoncode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewPersoncode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewPersoncode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewPersoncode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPersoncode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPersoncode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPersoncode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPersoncode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewPersoncode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPersoncode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPersoncode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewPersoncode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPersoncode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPersoncode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewPersoncode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewPersoncode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPersoncode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPersoncode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPersoncode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewPersoncode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewPersoncode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewPersoncode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPersoncode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPersoncode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPersoncode.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewPersoncode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPersoncode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewPersoncode.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewPersoncode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPersoncode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewPersoncode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewPersoncode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewPersoncode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPersoncode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewPersoncode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewPersoncode.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewPersoncode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewPersoncode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.Row.Options.UseFont = True
        Me.GridViewPersoncode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewPersoncode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewPersoncode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewPersoncode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewPersoncode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewPersoncode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewPersoncode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewPersoncode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Personcode, Me.Personname})
        Me.GridViewPersoncode.GridControl = Me.GridControlPersoncode
        Me.GridViewPersoncode.Name = "GridViewPersoncode"
        Me.GridViewPersoncode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewPersoncode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewPersoncode.OptionsCustomization.AllowGroup = False
        Me.GridViewPersoncode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewPersoncode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewPersoncode.OptionsView.ShowGroupPanel = False
        Me.GridViewPersoncode.OptionsView.ShowIndicator = False
        Me.GridViewPersoncode.PaintStyleName = "Office2003"
        Me.GridViewPersoncode.RowHeight = 29
        Me.GridViewPersoncode.ScrollStyle = DevExpress.XtraGrid.Views.Grid.ScrollStyleFlags.LiveVertScroll
        '
        'Personcode
        '
        Me.Personcode.Caption = "รหัสพนักงาน"
        Me.Personcode.FieldName = "Personcode"
        Me.Personcode.Name = "Personcode"
        Me.Personcode.OptionsColumn.AllowEdit = False
        Me.Personcode.OptionsColumn.AllowFocus = False
        Me.Personcode.Visible = True
        Me.Personcode.VisibleIndex = 0
        Me.Personcode.Width = 134
        '
        'Personname
        '
        Me.Personname.Caption = "ชื่อ"
        Me.Personname.FieldName = "Personname"
        Me.Personname.Name = "Personname"
        Me.Personname.OptionsColumn.AllowEdit = False
        Me.Personname.OptionsColumn.AllowFocus = False
        Me.Personname.OptionsFilter.AllowAutoFilter = False
        Me.Personname.OptionsFilter.AllowFilter = False
        Me.Personname.Visible = True
        Me.Personname.VisibleIndex = 1
        Me.Personname.Width = 412
        '
        'RepositoryItemTextEdit6
        '
        Me.RepositoryItemTextEdit6.AutoHeight = False
        Me.RepositoryItemTextEdit6.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit6.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit6.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit6.Name = "RepositoryItemTextEdit6"
        '
        'RepositoryItemTextEdit7
        '
        Me.RepositoryItemTextEdit7.AutoHeight = False
        Me.RepositoryItemTextEdit7.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit7.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit7.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit7.Name = "RepositoryItemTextEdit7"
        '
        'RepositoryItemTextEdit8
        '
        Me.RepositoryItemTextEdit8.AutoHeight = False
        Me.RepositoryItemTextEdit8.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit8.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit8.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit8.Name = "RepositoryItemTextEdit8"
        '
        'RepositoryItemTextEdit9
        '
        Me.RepositoryItemTextEdit9.AutoHeight = False
        Me.RepositoryItemTextEdit9.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit9.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit9.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit9.Name = "RepositoryItemTextEdit9"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(700, 449)
        Me.TabControl.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LbStremain)
        Me.TabPage1.Controls.Add(Me.LabelRemain)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.BtnExit)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.BtnOK)
        Me.TabPage1.Controls.Add(Me.TxtSeek)
        Me.TabPage1.Controls.Add(Me.GridControlPersoncode)
        Me.TabPage1.Controls.Add(Me.GridControlArcode)
        Me.TabPage1.Controls.Add(Me.GridControlStcode)
        Me.TabPage1.Controls.Add(Me.BtnClear)
        Me.TabPage1.Controls.Add(Me.BtnDown)
        Me.TabPage1.Controls.Add(Me.BtnKey)
        Me.TabPage1.Controls.Add(Me.BtnUp)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(692, 422)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "เงื่อนไข"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LbStremain
        '
        Me.LbStremain.AutoSize = True
        Me.LbStremain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStremain.ForeColor = System.Drawing.Color.Red
        Me.LbStremain.Location = New System.Drawing.Point(579, 29)
        Me.LbStremain.Name = "LbStremain"
        Me.LbStremain.Size = New System.Drawing.Size(91, 13)
        Me.LbStremain.TabIndex = 13
        Me.LbStremain.Text = "X,XXX,XXX.XX"
        '
        'LabelRemain
        '
        Me.LabelRemain.AutoSize = True
        Me.LabelRemain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelRemain.Location = New System.Drawing.Point(471, 29)
        Me.LabelRemain.Name = "LabelRemain"
        Me.LabelRemain.Size = New System.Drawing.Size(76, 13)
        Me.LabelRemain.TabIndex = 12
        Me.LabelRemain.Text = "จำนวนคงเหลือ"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_seekdata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 449)
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_seekdata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ค้นหาช้อมูล"
        CType(Me.GridControlStcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewStcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GridControlArcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlPersoncode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewPersoncode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents BtnDown As System.Windows.Forms.Button
    Friend WithEvents GridControlStcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewStcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Stcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RpPrice As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BtnClear As System.Windows.Forms.Button
    Friend WithEvents BtnKey As System.Windows.Forms.Button
    Friend WithEvents TxtSeek As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Stdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControlArcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewArcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Arcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Arname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridControlPersoncode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewPersoncode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Personcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Personname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit7 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit8 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit9 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbStremain As System.Windows.Forms.Label
    Friend WithEvents LabelRemain As System.Windows.Forms.Label
End Class
