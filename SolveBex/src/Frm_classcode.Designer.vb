<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_classcode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_classcode))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbClassdes = New System.Windows.Forms.Label()
        Me.TxtClassdes = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbClasscode = New System.Windows.Forms.Label()
        Me.TxtClasscode = New System.Windows.Forms.TextBox()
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
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekClasscode = New System.Windows.Forms.Button()
        Me.TxtSeekClasscode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekClasscode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekClasscode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Classcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Classdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekClasscode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekClasscode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbClassdes
        '
        Me.LbClassdes.AutoSize = True
        Me.LbClassdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbClassdes.Location = New System.Drawing.Point(8, 44)
        Me.LbClassdes.Name = "LbClassdes"
        Me.LbClassdes.Size = New System.Drawing.Size(61, 13)
        Me.LbClassdes.TabIndex = 4
        Me.LbClassdes.Text = "รายละเอียด"
        '
        'TxtClassdes
        '
        Me.TxtClassdes.Location = New System.Drawing.Point(113, 41)
        Me.TxtClassdes.MaxLength = 150
        Me.TxtClassdes.Name = "TxtClassdes"
        Me.TxtClassdes.Size = New System.Drawing.Size(559, 20)
        Me.TxtClassdes.TabIndex = 2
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
        'LbClasscode
        '
        Me.LbClasscode.AutoSize = True
        Me.LbClasscode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbClasscode.Location = New System.Drawing.Point(8, 18)
        Me.LbClasscode.Name = "LbClasscode"
        Me.LbClasscode.Size = New System.Drawing.Size(66, 13)
        Me.LbClasscode.TabIndex = 3
        Me.LbClasscode.Text = "รหัสรุ่นสินค้า"
        '
        'TxtClasscode
        '
        Me.TxtClasscode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtClasscode.Location = New System.Drawing.Point(113, 15)
        Me.TxtClasscode.MaxLength = 30
        Me.TxtClasscode.Name = "TxtClasscode"
        Me.TxtClasscode.Size = New System.Drawing.Size(157, 20)
        Me.TxtClasscode.TabIndex = 0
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
        Me.TabPage1.Controls.Add(Me.TxtClasscode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtClassdes)
        Me.TabPage1.Controls.Add(Me.LbClassdes)
        Me.TabPage1.Controls.Add(Me.LbClasscode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลรหัสรุ่นสินค้า"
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
        Me.TabControlFHD.TabIndex = 10
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekClasscode)
        Me.TabPage4.Controls.Add(Me.TxtSeekClasscode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekClasscode)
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
        'BtnSeekClasscode
        '
        Me.BtnSeekClasscode.Image = CType(resources.GetObject("BtnSeekClasscode.Image"), System.Drawing.Image)
        Me.BtnSeekClasscode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekClasscode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekClasscode.Name = "BtnSeekClasscode"
        Me.BtnSeekClasscode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekClasscode.TabIndex = 116
        Me.BtnSeekClasscode.Text = "ค้น (F7)"
        Me.BtnSeekClasscode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekClasscode.UseVisualStyleBackColor = True
        '
        'TxtSeekClasscode
        '
        Me.TxtSeekClasscode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekClasscode.MaxLength = 200
        Me.TxtSeekClasscode.Name = "TxtSeekClasscode"
        Me.TxtSeekClasscode.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekClasscode.TabIndex = 115
        '
        'GridControlSeekClasscode
        '
        Me.GridControlSeekClasscode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekClasscode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekClasscode.MainView = Me.GridViewSeekClasscode
        Me.GridControlSeekClasscode.Name = "GridControlSeekClasscode"
        Me.GridControlSeekClasscode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekClasscode.TabIndex = 114
        Me.GridControlSeekClasscode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekClasscode})
        '
        'GridViewSeekClasscode
        '
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekClasscode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekClasscode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekClasscode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekClasscode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekClasscode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekClasscode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekClasscode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekClasscode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekClasscode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekClasscode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekClasscode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekClasscode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekClasscode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekClasscode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekClasscode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekClasscode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekClasscode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekClasscode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekClasscode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekClasscode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekClasscode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekClasscode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekClasscode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekClasscode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekClasscode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Classcode, Me.Classdes})
        Me.GridViewSeekClasscode.GridControl = Me.GridControlSeekClasscode
        Me.GridViewSeekClasscode.Name = "GridViewSeekClasscode"
        Me.GridViewSeekClasscode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekClasscode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekClasscode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekClasscode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekClasscode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekClasscode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekClasscode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekClasscode.OptionsView.ShowIndicator = False
        Me.GridViewSeekClasscode.PaintStyleName = "Office2003"
        '
        'Classcode
        '
        Me.Classcode.Caption = "รหัสรุ่นสินค้า"
        Me.Classcode.FieldName = "Classcode"
        Me.Classcode.Name = "Classcode"
        Me.Classcode.OptionsColumn.AllowEdit = False
        Me.Classcode.OptionsColumn.AllowFocus = False
        Me.Classcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Classcode.OptionsFilter.AllowAutoFilter = False
        Me.Classcode.OptionsFilter.AllowFilter = False
        Me.Classcode.Visible = True
        Me.Classcode.VisibleIndex = 0
        Me.Classcode.Width = 140
        '
        'Classdes
        '
        Me.Classdes.Caption = "รายละเอียด"
        Me.Classdes.FieldName = "Classdes"
        Me.Classdes.Name = "Classdes"
        Me.Classdes.OptionsColumn.AllowEdit = False
        Me.Classdes.OptionsColumn.AllowFocus = False
        Me.Classdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Classdes.OptionsFilter.AllowAutoFilter = False
        Me.Classdes.OptionsFilter.AllowFilter = False
        Me.Classdes.Visible = True
        Me.Classdes.VisibleIndex = 1
        Me.Classdes.Width = 564
        '
        'BtnCleartext
        '
        Me.BtnCleartext.Image = CType(resources.GetObject("BtnCleartext.Image"), System.Drawing.Image)
        Me.BtnCleartext.Location = New System.Drawing.Point(613, 11)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 127
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
        '
        'Frm_classcode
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
        Me.Name = "Frm_classcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสรุ่นสินค้า"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekClasscode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekClasscode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbClassdes As System.Windows.Forms.Label
    Friend WithEvents TxtClassdes As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbClasscode As System.Windows.Forms.Label
    Friend WithEvents TxtClasscode As System.Windows.Forms.TextBox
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
    Friend WithEvents BtnSeekClasscode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekClasscode As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekClasscode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekClasscode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Classcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Classdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button

End Class
