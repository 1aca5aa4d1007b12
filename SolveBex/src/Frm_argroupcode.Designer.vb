<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_argroupcode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_argroupcode))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbArgroupdes = New System.Windows.Forms.Label()
        Me.TxtArgroupdes = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbArgroupcode = New System.Windows.Forms.Label()
        Me.TxtArgroupcode = New System.Windows.Forms.TextBox()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekargroupcode = New System.Windows.Forms.Button()
        Me.TxtSeekargroupcode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekargroupcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekargroupcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Argroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Argroupdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekargroupcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekargroupcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbArgroupdes
        '
        Me.LbArgroupdes.AutoSize = True
        Me.LbArgroupdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArgroupdes.Location = New System.Drawing.Point(8, 44)
        Me.LbArgroupdes.Name = "LbArgroupdes"
        Me.LbArgroupdes.Size = New System.Drawing.Size(61, 13)
        Me.LbArgroupdes.TabIndex = 4
        Me.LbArgroupdes.Text = "รายละเอียด"
        '
        'TxtArgroupdes
        '
        Me.TxtArgroupdes.Location = New System.Drawing.Point(113, 41)
        Me.TxtArgroupdes.MaxLength = 200
        Me.TxtArgroupdes.Name = "TxtArgroupdes"
        Me.TxtArgroupdes.Size = New System.Drawing.Size(559, 20)
        Me.TxtArgroupdes.TabIndex = 1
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
        'LbArgroupcode
        '
        Me.LbArgroupcode.AutoSize = True
        Me.LbArgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArgroupcode.Location = New System.Drawing.Point(8, 18)
        Me.LbArgroupcode.Name = "LbArgroupcode"
        Me.LbArgroupcode.Size = New System.Drawing.Size(71, 13)
        Me.LbArgroupcode.TabIndex = 3
        Me.LbArgroupcode.Text = "รหัสกลุ่มลูกค้า"
        '
        'TxtArgroupcode
        '
        Me.TxtArgroupcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArgroupcode.Location = New System.Drawing.Point(113, 15)
        Me.TxtArgroupcode.MaxLength = 30
        Me.TxtArgroupcode.Name = "TxtArgroupcode"
        Me.TxtArgroupcode.Size = New System.Drawing.Size(157, 20)
        Me.TxtArgroupcode.TabIndex = 0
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
        Me.TabPage1.Controls.Add(Me.TxtArgroupcode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtArgroupdes)
        Me.TabPage1.Controls.Add(Me.LbArgroupdes)
        Me.TabPage1.Controls.Add(Me.LbArgroupcode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลรหัสกลุ่มลูกค้า"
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
        Me.TabControlFHD.TabIndex = 8
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekargroupcode)
        Me.TabPage4.Controls.Add(Me.TxtSeekargroupcode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekargroupcode)
        Me.TabPage4.ImageIndex = 1
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(727, 783)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "ค้นหาข้อมูล"
        '
        'BtnCleartext
        '
        Me.BtnCleartext.Image = CType(resources.GetObject("BtnCleartext.Image"), System.Drawing.Image)
        Me.BtnCleartext.Location = New System.Drawing.Point(613, 12)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 125
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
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
        'BtnSeekargroupcode
        '
        Me.BtnSeekargroupcode.Image = CType(resources.GetObject("BtnSeekargroupcode.Image"), System.Drawing.Image)
        Me.BtnSeekargroupcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekargroupcode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekargroupcode.Name = "BtnSeekargroupcode"
        Me.BtnSeekargroupcode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekargroupcode.TabIndex = 116
        Me.BtnSeekargroupcode.Text = "ค้น (F7)"
        Me.BtnSeekargroupcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekargroupcode.UseVisualStyleBackColor = True
        '
        'TxtSeekargroupcode
        '
        Me.TxtSeekargroupcode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekargroupcode.MaxLength = 200
        Me.TxtSeekargroupcode.Name = "TxtSeekargroupcode"
        Me.TxtSeekargroupcode.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekargroupcode.TabIndex = 115
        '
        'GridControlSeekargroupcode
        '
        Me.GridControlSeekargroupcode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekargroupcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekargroupcode.MainView = Me.GridViewSeekargroupcode
        Me.GridControlSeekargroupcode.Name = "GridControlSeekargroupcode"
        Me.GridControlSeekargroupcode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekargroupcode.TabIndex = 114
        Me.GridControlSeekargroupcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekargroupcode})
        '
        'GridViewSeekargroupcode
        '
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekargroupcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekargroupcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekargroupcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekargroupcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekargroupcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekargroupcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekargroupcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekargroupcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekargroupcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekargroupcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekargroupcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekargroupcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekargroupcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekargroupcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekargroupcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekargroupcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekargroupcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekargroupcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekargroupcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekargroupcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekargroupcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekargroupcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekargroupcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekargroupcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekargroupcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Argroupcode, Me.Argroupdes})
        Me.GridViewSeekargroupcode.GridControl = Me.GridControlSeekargroupcode
        Me.GridViewSeekargroupcode.Name = "GridViewSeekargroupcode"
        Me.GridViewSeekargroupcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekargroupcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekargroupcode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekargroupcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekargroupcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekargroupcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekargroupcode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekargroupcode.OptionsView.ShowIndicator = False
        Me.GridViewSeekargroupcode.PaintStyleName = "Office2003"
        '
        'Argroupcode
        '
        Me.Argroupcode.Caption = "รหัสกลุ่มลูกค้า"
        Me.Argroupcode.FieldName = "Argroupcode"
        Me.Argroupcode.Name = "Argroupcode"
        Me.Argroupcode.OptionsColumn.AllowEdit = False
        Me.Argroupcode.OptionsColumn.AllowFocus = False
        Me.Argroupcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Argroupcode.OptionsFilter.AllowAutoFilter = False
        Me.Argroupcode.OptionsFilter.AllowFilter = False
        Me.Argroupcode.Visible = True
        Me.Argroupcode.VisibleIndex = 0
        Me.Argroupcode.Width = 140
        '
        'Argroupdes
        '
        Me.Argroupdes.Caption = "รายละเอียด"
        Me.Argroupdes.FieldName = "Argroupdes"
        Me.Argroupdes.Name = "Argroupdes"
        Me.Argroupdes.OptionsColumn.AllowEdit = False
        Me.Argroupdes.OptionsColumn.AllowFocus = False
        Me.Argroupdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Argroupdes.OptionsFilter.AllowAutoFilter = False
        Me.Argroupdes.OptionsFilter.AllowFilter = False
        Me.Argroupdes.Visible = True
        Me.Argroupdes.VisibleIndex = 1
        Me.Argroupdes.Width = 564
        '
        'Frm_argroupcode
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
        Me.Name = "Frm_argroupcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสกลุ่มลูกค้า"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekargroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekargroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbArgroupdes As System.Windows.Forms.Label
    Friend WithEvents TxtArgroupdes As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbArgroupcode As System.Windows.Forms.Label
    Friend WithEvents TxtArgroupcode As System.Windows.Forms.TextBox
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
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekargroupcode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekargroupcode As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekargroupcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekargroupcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Argroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Argroupdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
End Class
