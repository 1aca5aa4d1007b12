<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_projectcode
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_projectcode))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbProjectdes = New System.Windows.Forms.Label
        Me.TxtProjectdes = New System.Windows.Forms.TextBox
        Me.BtnSeek = New System.Windows.Forms.Button
        Me.LbProjectcode = New System.Windows.Forms.Label
        Me.TxtProjectcode = New System.Windows.Forms.TextBox
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.LbSeektopic = New System.Windows.Forms.Label
        Me.BtnSeekProjectcode = New System.Windows.Forms.Button
        Me.TxtSeekProjectcode = New System.Windows.Forms.TextBox
        Me.GridControlSeekProjectcode = New DevExpress.XtraGrid.GridControl
        Me.GridViewSeekProjectcode = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Projectcode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Projectdes = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BtnCleartext = New System.Windows.Forms.Button
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekProjectcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekProjectcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbProjectdes
        '
        Me.LbProjectdes.AutoSize = True
        Me.LbProjectdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProjectdes.Location = New System.Drawing.Point(8, 44)
        Me.LbProjectdes.Name = "LbProjectdes"
        Me.LbProjectdes.Size = New System.Drawing.Size(61, 13)
        Me.LbProjectdes.TabIndex = 4
        Me.LbProjectdes.Text = "รายละเอียด"
        '
        'TxtProjectdes
        '
        Me.TxtProjectdes.Location = New System.Drawing.Point(113, 41)
        Me.TxtProjectdes.MaxLength = 200
        Me.TxtProjectdes.Name = "TxtProjectdes"
        Me.TxtProjectdes.Size = New System.Drawing.Size(559, 20)
        Me.TxtProjectdes.TabIndex = 1
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(276, 12)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbProjectcode
        '
        Me.LbProjectcode.AutoSize = True
        Me.LbProjectcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbProjectcode.Location = New System.Drawing.Point(8, 18)
        Me.LbProjectcode.Name = "LbProjectcode"
        Me.LbProjectcode.Size = New System.Drawing.Size(67, 13)
        Me.LbProjectcode.TabIndex = 3
        Me.LbProjectcode.Text = "รหัสโครงการ"
        '
        'TxtProjectcode
        '
        Me.TxtProjectcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProjectcode.Location = New System.Drawing.Point(113, 15)
        Me.TxtProjectcode.MaxLength = 30
        Me.TxtProjectcode.Name = "TxtProjectcode"
        Me.TxtProjectcode.Size = New System.Drawing.Size(157, 20)
        Me.TxtProjectcode.TabIndex = 0
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripDel
        '
        Me.ToolStripDel.Image = CType(resources.GetObject("ToolStripDel.Image"), System.Drawing.Image)
        Me.ToolStripDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDel.Name = "ToolStripDel"
        Me.ToolStripDel.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripDel.Text = "ลบ (F3)  "
        Me.ToolStripDel.ToolTipText = "ลบข้อมูล"
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripDel, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1739, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripClear
        '
        Me.ToolStripClear.Image = CType(resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)  "
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
        '
        'ToolStripPrint
        '
        Me.ToolStripPrint.Image = CType(resources.GetObject("ToolStripPrint.Image"), System.Drawing.Image)
        Me.ToolStripPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripPrint.Name = "ToolStripPrint"
        Me.ToolStripPrint.Size = New System.Drawing.Size(84, 28)
        Me.ToolStripPrint.Text = "พิมพ์ (F5) "
        Me.ToolStripPrint.ToolTipText = "พิมพ์ข้อมูล"
        '
        'ToolStripDesign
        '
        Me.ToolStripDesign.Image = CType(resources.GetObject("ToolStripDesign.Image"), System.Drawing.Image)
        Me.ToolStripDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDesign.Name = "ToolStripDesign"
        Me.ToolStripDesign.Size = New System.Drawing.Size(97, 28)
        Me.ToolStripDesign.Text = "ออกแบบ (F6)"
        Me.ToolStripDesign.ToolTipText = "ออกแบบรายงาน"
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
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.TxtProjectcode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtProjectdes)
        Me.TabPage1.Controls.Add(Me.LbProjectdes)
        Me.TabPage1.Controls.Add(Me.LbProjectcode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลรหัสโครงการ"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "view.png")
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
        Me.TabControlFHD.TabIndex = 11
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekProjectcode)
        Me.TabPage4.Controls.Add(Me.TxtSeekProjectcode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekProjectcode)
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
        'BtnSeekProjectcode
        '
        Me.BtnSeekProjectcode.Image = CType(resources.GetObject("BtnSeekProjectcode.Image"), System.Drawing.Image)
        Me.BtnSeekProjectcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekProjectcode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekProjectcode.Name = "BtnSeekProjectcode"
        Me.BtnSeekProjectcode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekProjectcode.TabIndex = 116
        Me.BtnSeekProjectcode.Text = "ค้น (F7)"
        Me.BtnSeekProjectcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekProjectcode.UseVisualStyleBackColor = True
        '
        'TxtSeekProjectcode
        '
        Me.TxtSeekProjectcode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekProjectcode.MaxLength = 200
        Me.TxtSeekProjectcode.Name = "TxtSeekProjectcode"
        Me.TxtSeekProjectcode.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekProjectcode.TabIndex = 115
        '
        'GridControlSeekProjectcode
        '
        Me.GridControlSeekProjectcode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekProjectcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekProjectcode.MainView = Me.GridViewSeekProjectcode
        Me.GridControlSeekProjectcode.Name = "GridControlSeekProjectcode"
        Me.GridControlSeekProjectcode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekProjectcode.TabIndex = 114
        Me.GridControlSeekProjectcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekProjectcode})
        '
        'GridViewSeekProjectcode
        '
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekProjectcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekProjectcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekProjectcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekProjectcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekProjectcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekProjectcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekProjectcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekProjectcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekProjectcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekProjectcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekProjectcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekProjectcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekProjectcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekProjectcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekProjectcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekProjectcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekProjectcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekProjectcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekProjectcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekProjectcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekProjectcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekProjectcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekProjectcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekProjectcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekProjectcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Projectcode, Me.Projectdes})
        Me.GridViewSeekProjectcode.GridControl = Me.GridControlSeekProjectcode
        Me.GridViewSeekProjectcode.Name = "GridViewSeekProjectcode"
        Me.GridViewSeekProjectcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekProjectcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekProjectcode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekProjectcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekProjectcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekProjectcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekProjectcode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekProjectcode.OptionsView.ShowIndicator = False
        Me.GridViewSeekProjectcode.PaintStyleName = "Office2003"
        '
        'Projectcode
        '
        Me.Projectcode.Caption = "รหัสโครงการ"
        Me.Projectcode.FieldName = "Projectcode"
        Me.Projectcode.Name = "Projectcode"
        Me.Projectcode.OptionsColumn.AllowEdit = False
        Me.Projectcode.OptionsColumn.AllowFocus = False
        Me.Projectcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Projectcode.OptionsFilter.AllowAutoFilter = False
        Me.Projectcode.OptionsFilter.AllowFilter = False
        Me.Projectcode.Visible = True
        Me.Projectcode.VisibleIndex = 0
        Me.Projectcode.Width = 140
        '
        'Projectdes
        '
        Me.Projectdes.Caption = "รายละเอียด"
        Me.Projectdes.FieldName = "Projectdes"
        Me.Projectdes.Name = "Projectdes"
        Me.Projectdes.OptionsColumn.AllowEdit = False
        Me.Projectdes.OptionsColumn.AllowFocus = False
        Me.Projectdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Projectdes.OptionsFilter.AllowAutoFilter = False
        Me.Projectdes.OptionsFilter.AllowFilter = False
        Me.Projectdes.Visible = True
        Me.Projectdes.VisibleIndex = 1
        Me.Projectdes.Width = 564
        '
        'BtnCleartext
        '
        Me.BtnCleartext.Image = CType(resources.GetObject("BtnCleartext.Image"), System.Drawing.Image)
        Me.BtnCleartext.Location = New System.Drawing.Point(613, 13)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 127
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
        '
        'Frm_projectcode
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
        Me.Name = "Frm_projectcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสโครงการ"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekProjectcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekProjectcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbProjectdes As System.Windows.Forms.Label
    Friend WithEvents TxtProjectdes As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbProjectcode As System.Windows.Forms.Label
    Friend WithEvents TxtProjectcode As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekProjectcode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekProjectcode As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekProjectcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekProjectcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Projectcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Projectdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
End Class
