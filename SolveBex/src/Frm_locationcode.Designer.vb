<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_locationcode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_locationcode))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbLocationdes = New System.Windows.Forms.Label()
        Me.TxtLocationdes = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbLocationcode = New System.Windows.Forms.Label()
        Me.TxtLocationcode = New System.Windows.Forms.TextBox()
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
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekLocationcode = New System.Windows.Forms.Button()
        Me.TxtSeekLocationcode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekLocationcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekLocationcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Locationcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locationdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekLocationcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekLocationcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbLocationdes
        '
        Me.LbLocationdes.AutoSize = True
        Me.LbLocationdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbLocationdes.Location = New System.Drawing.Point(8, 44)
        Me.LbLocationdes.Name = "LbLocationdes"
        Me.LbLocationdes.Size = New System.Drawing.Size(61, 13)
        Me.LbLocationdes.TabIndex = 4
        Me.LbLocationdes.Text = "รายละเอียด"
        '
        'TxtLocationdes
        '
        Me.TxtLocationdes.Location = New System.Drawing.Point(113, 41)
        Me.TxtLocationdes.MaxLength = 150
        Me.TxtLocationdes.Name = "TxtLocationdes"
        Me.TxtLocationdes.Size = New System.Drawing.Size(559, 20)
        Me.TxtLocationdes.TabIndex = 2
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
        'LbLocationcode
        '
        Me.LbLocationcode.AutoSize = True
        Me.LbLocationcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbLocationcode.Location = New System.Drawing.Point(8, 18)
        Me.LbLocationcode.Name = "LbLocationcode"
        Me.LbLocationcode.Size = New System.Drawing.Size(70, 13)
        Me.LbLocationcode.TabIndex = 3
        Me.LbLocationcode.Text = "รหัสคลังสินค้า"
        '
        'TxtLocationcode
        '
        Me.TxtLocationcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLocationcode.Location = New System.Drawing.Point(113, 15)
        Me.TxtLocationcode.MaxLength = 30
        Me.TxtLocationcode.Name = "TxtLocationcode"
        Me.TxtLocationcode.Size = New System.Drawing.Size(157, 20)
        Me.TxtLocationcode.TabIndex = 0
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
        Me.TabPage1.Controls.Add(Me.TxtLocationcode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtLocationdes)
        Me.TabPage1.Controls.Add(Me.LbLocationdes)
        Me.TabPage1.Controls.Add(Me.LbLocationcode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 784)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลรหัสคลังสินค้า"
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
        Me.TabControlFHD.TabIndex = 9
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekLocationcode)
        Me.TabPage4.Controls.Add(Me.TxtSeekLocationcode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekLocationcode)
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
        'BtnSeekLocationcode
        '
        Me.BtnSeekLocationcode.Image = CType(resources.GetObject("BtnSeekLocationcode.Image"), System.Drawing.Image)
        Me.BtnSeekLocationcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekLocationcode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekLocationcode.Name = "BtnSeekLocationcode"
        Me.BtnSeekLocationcode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekLocationcode.TabIndex = 116
        Me.BtnSeekLocationcode.Text = "ค้น (F7)"
        Me.BtnSeekLocationcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekLocationcode.UseVisualStyleBackColor = True
        '
        'TxtSeekLocationcode
        '
        Me.TxtSeekLocationcode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekLocationcode.MaxLength = 200
        Me.TxtSeekLocationcode.Name = "TxtSeekLocationcode"
        Me.TxtSeekLocationcode.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekLocationcode.TabIndex = 115
        '
        'GridControlSeekLocationcode
        '
        Me.GridControlSeekLocationcode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekLocationcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekLocationcode.MainView = Me.GridViewSeekLocationcode
        Me.GridControlSeekLocationcode.Name = "GridControlSeekLocationcode"
        Me.GridControlSeekLocationcode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekLocationcode.TabIndex = 114
        Me.GridControlSeekLocationcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekLocationcode})
        '
        'GridViewSeekLocationcode
        '
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekLocationcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekLocationcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekLocationcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekLocationcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekLocationcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekLocationcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekLocationcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekLocationcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekLocationcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekLocationcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekLocationcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekLocationcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekLocationcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekLocationcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekLocationcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekLocationcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekLocationcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekLocationcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekLocationcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekLocationcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekLocationcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekLocationcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekLocationcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekLocationcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekLocationcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Locationcode, Me.Locationdes})
        Me.GridViewSeekLocationcode.GridControl = Me.GridControlSeekLocationcode
        Me.GridViewSeekLocationcode.Name = "GridViewSeekLocationcode"
        Me.GridViewSeekLocationcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekLocationcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekLocationcode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekLocationcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekLocationcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekLocationcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekLocationcode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekLocationcode.OptionsView.ShowIndicator = False
        Me.GridViewSeekLocationcode.PaintStyleName = "Office2003"
        '
        'Locationcode
        '
        Me.Locationcode.Caption = "รหัสคลังสินค้า"
        Me.Locationcode.FieldName = "Locationcode"
        Me.Locationcode.Name = "Locationcode"
        Me.Locationcode.OptionsColumn.AllowEdit = False
        Me.Locationcode.OptionsColumn.AllowFocus = False
        Me.Locationcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Locationcode.OptionsFilter.AllowAutoFilter = False
        Me.Locationcode.OptionsFilter.AllowFilter = False
        Me.Locationcode.Visible = True
        Me.Locationcode.VisibleIndex = 0
        Me.Locationcode.Width = 140
        '
        'Locationdes
        '
        Me.Locationdes.Caption = "รายละเอียด"
        Me.Locationdes.FieldName = "Locationdes"
        Me.Locationdes.Name = "Locationdes"
        Me.Locationdes.OptionsColumn.AllowEdit = False
        Me.Locationdes.OptionsColumn.AllowFocus = False
        Me.Locationdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Locationdes.OptionsFilter.AllowAutoFilter = False
        Me.Locationdes.OptionsFilter.AllowFilter = False
        Me.Locationdes.Visible = True
        Me.Locationdes.VisibleIndex = 1
        Me.Locationdes.Width = 564
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "view.png")
        '
        'BtnCleartext
        '
        Me.BtnCleartext.Image = CType(resources.GetObject("BtnCleartext.Image"), System.Drawing.Image)
        Me.BtnCleartext.Location = New System.Drawing.Point(613, 12)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 126
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
        '
        'Frm_locationcode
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
        Me.Name = "Frm_locationcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสคลังสินค้า"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekLocationcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekLocationcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbLocationdes As System.Windows.Forms.Label
    Friend WithEvents TxtLocationdes As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbLocationcode As System.Windows.Forms.Label
    Friend WithEvents TxtLocationcode As System.Windows.Forms.TextBox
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
    Friend WithEvents BtnSeekLocationcode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekLocationcode As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekLocationcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekLocationcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Locationcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Locationdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents BtnCleartext As Button
End Class
