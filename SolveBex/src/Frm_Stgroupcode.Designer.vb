<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_stgroupcode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_stgroupcode))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbStgroupdes = New System.Windows.Forms.Label
        Me.TxtStgroupdes = New System.Windows.Forms.TextBox
        Me.BtnSeek = New System.Windows.Forms.Button
        Me.LbStgroupcode = New System.Windows.Forms.Label
        Me.TxtStgroupcode = New System.Windows.Forms.TextBox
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
        Me.BtnSeekBuyacc = New System.Windows.Forms.Button
        Me.BtnSeekSaleacc = New System.Windows.Forms.Button
        Me.LbBuyacc = New System.Windows.Forms.Label
        Me.TxtBuyacc = New System.Windows.Forms.TextBox
        Me.TxtSaleacc = New System.Windows.Forms.TextBox
        Me.LbSaleacc = New System.Windows.Forms.Label
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.LbSeektopic = New System.Windows.Forms.Label
        Me.BtnSeekstgroupcode = New System.Windows.Forms.Button
        Me.TxtSeekstgroupcode = New System.Windows.Forms.TextBox
        Me.GridControlSeekstgroupcode = New DevExpress.XtraGrid.GridControl
        Me.GridViewSeekstgroupcode = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Stgroupcode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Stgroupdes = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BtnCleartext = New System.Windows.Forms.Button
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekstgroupcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekstgroupcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbStgroupdes
        '
        Me.LbStgroupdes.AutoSize = True
        Me.LbStgroupdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStgroupdes.Location = New System.Drawing.Point(8, 44)
        Me.LbStgroupdes.Name = "LbStgroupdes"
        Me.LbStgroupdes.Size = New System.Drawing.Size(61, 13)
        Me.LbStgroupdes.TabIndex = 4
        Me.LbStgroupdes.Text = "รายละเอียด"
        '
        'TxtStgroupdes
        '
        Me.TxtStgroupdes.Location = New System.Drawing.Point(136, 41)
        Me.TxtStgroupdes.MaxLength = 150
        Me.TxtStgroupdes.Name = "TxtStgroupdes"
        Me.TxtStgroupdes.Size = New System.Drawing.Size(559, 20)
        Me.TxtStgroupdes.TabIndex = 1
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(299, 13)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbStgroupcode
        '
        Me.LbStgroupcode.AutoSize = True
        Me.LbStgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStgroupcode.Location = New System.Drawing.Point(8, 18)
        Me.LbStgroupcode.Name = "LbStgroupcode"
        Me.LbStgroupcode.Size = New System.Drawing.Size(72, 13)
        Me.LbStgroupcode.TabIndex = 3
        Me.LbStgroupcode.Text = "รหัสกลุ่มสินค้า"
        '
        'TxtStgroupcode
        '
        Me.TxtStgroupcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtStgroupcode.Location = New System.Drawing.Point(136, 14)
        Me.TxtStgroupcode.MaxLength = 30
        Me.TxtStgroupcode.Name = "TxtStgroupcode"
        Me.TxtStgroupcode.Size = New System.Drawing.Size(157, 20)
        Me.TxtStgroupcode.TabIndex = 0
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
        Me.TabPage1.Controls.Add(Me.BtnSeekBuyacc)
        Me.TabPage1.Controls.Add(Me.BtnSeekSaleacc)
        Me.TabPage1.Controls.Add(Me.LbBuyacc)
        Me.TabPage1.Controls.Add(Me.TxtBuyacc)
        Me.TabPage1.Controls.Add(Me.TxtSaleacc)
        Me.TabPage1.Controls.Add(Me.LbSaleacc)
        Me.TabPage1.Controls.Add(Me.TxtStgroupcode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtStgroupdes)
        Me.TabPage1.Controls.Add(Me.LbStgroupdes)
        Me.TabPage1.Controls.Add(Me.LbStgroupcode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลรหัสกลุ่มสินค้า"
        '
        'BtnSeekBuyacc
        '
        Me.BtnSeekBuyacc.Image = CType(resources.GetObject("BtnSeekBuyacc.Image"), System.Drawing.Image)
        Me.BtnSeekBuyacc.Location = New System.Drawing.Point(299, 94)
        Me.BtnSeekBuyacc.Name = "BtnSeekBuyacc"
        Me.BtnSeekBuyacc.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekBuyacc.TabIndex = 10
        Me.BtnSeekBuyacc.TabStop = False
        Me.BtnSeekBuyacc.UseVisualStyleBackColor = True
        '
        'BtnSeekSaleacc
        '
        Me.BtnSeekSaleacc.Image = CType(resources.GetObject("BtnSeekSaleacc.Image"), System.Drawing.Image)
        Me.BtnSeekSaleacc.Location = New System.Drawing.Point(299, 66)
        Me.BtnSeekSaleacc.Name = "BtnSeekSaleacc"
        Me.BtnSeekSaleacc.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekSaleacc.TabIndex = 9
        Me.BtnSeekSaleacc.TabStop = False
        Me.BtnSeekSaleacc.UseVisualStyleBackColor = True
        '
        'LbBuyacc
        '
        Me.LbBuyacc.AutoSize = True
        Me.LbBuyacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBuyacc.Location = New System.Drawing.Point(8, 99)
        Me.LbBuyacc.Name = "LbBuyacc"
        Me.LbBuyacc.Size = New System.Drawing.Size(122, 13)
        Me.LbBuyacc.TabIndex = 8
        Me.LbBuyacc.Text = "เลขบัญชีสำหรับการจัดซื้อ"
        '
        'TxtBuyacc
        '
        Me.TxtBuyacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBuyacc.Location = New System.Drawing.Point(136, 95)
        Me.TxtBuyacc.MaxLength = 30
        Me.TxtBuyacc.Name = "TxtBuyacc"
        Me.TxtBuyacc.Size = New System.Drawing.Size(157, 20)
        Me.TxtBuyacc.TabIndex = 3
        '
        'TxtSaleacc
        '
        Me.TxtSaleacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSaleacc.Location = New System.Drawing.Point(136, 68)
        Me.TxtSaleacc.MaxLength = 30
        Me.TxtSaleacc.Name = "TxtSaleacc"
        Me.TxtSaleacc.Size = New System.Drawing.Size(157, 20)
        Me.TxtSaleacc.TabIndex = 2
        '
        'LbSaleacc
        '
        Me.LbSaleacc.AutoSize = True
        Me.LbSaleacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaleacc.Location = New System.Drawing.Point(8, 71)
        Me.LbSaleacc.Name = "LbSaleacc"
        Me.LbSaleacc.Size = New System.Drawing.Size(114, 13)
        Me.LbSaleacc.TabIndex = 5
        Me.LbSaleacc.Text = "เลขบัญชีสำหรับการขาย"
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
        Me.TabControlFHD.TabIndex = 9
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekstgroupcode)
        Me.TabPage4.Controls.Add(Me.TxtSeekstgroupcode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekstgroupcode)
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
        'BtnSeekstgroupcode
        '
        Me.BtnSeekstgroupcode.Image = CType(resources.GetObject("BtnSeekstgroupcode.Image"), System.Drawing.Image)
        Me.BtnSeekstgroupcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekstgroupcode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekstgroupcode.Name = "BtnSeekstgroupcode"
        Me.BtnSeekstgroupcode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekstgroupcode.TabIndex = 116
        Me.BtnSeekstgroupcode.Text = "ค้น (F7)"
        Me.BtnSeekstgroupcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekstgroupcode.UseVisualStyleBackColor = True
        '
        'TxtSeekstgroupcode
        '
        Me.TxtSeekstgroupcode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekstgroupcode.MaxLength = 200
        Me.TxtSeekstgroupcode.Name = "TxtSeekstgroupcode"
        Me.TxtSeekstgroupcode.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekstgroupcode.TabIndex = 115
        '
        'GridControlSeekstgroupcode
        '
        Me.GridControlSeekstgroupcode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekstgroupcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekstgroupcode.MainView = Me.GridViewSeekstgroupcode
        Me.GridControlSeekstgroupcode.Name = "GridControlSeekstgroupcode"
        Me.GridControlSeekstgroupcode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekstgroupcode.TabIndex = 114
        Me.GridControlSeekstgroupcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekstgroupcode})
        '
        'GridViewSeekstgroupcode
        '
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekstgroupcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekstgroupcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstgroupcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekstgroupcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstgroupcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstgroupcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstgroupcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstgroupcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekstgroupcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekstgroupcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekstgroupcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekstgroupcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekstgroupcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekstgroupcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekstgroupcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekstgroupcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstgroupcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstgroupcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstgroupcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekstgroupcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekstgroupcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekstgroupcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekstgroupcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekstgroupcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekstgroupcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Stgroupcode, Me.Stgroupdes})
        Me.GridViewSeekstgroupcode.GridControl = Me.GridControlSeekstgroupcode
        Me.GridViewSeekstgroupcode.Name = "GridViewSeekstgroupcode"
        Me.GridViewSeekstgroupcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekstgroupcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekstgroupcode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekstgroupcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekstgroupcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekstgroupcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekstgroupcode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekstgroupcode.OptionsView.ShowIndicator = False
        Me.GridViewSeekstgroupcode.PaintStyleName = "Office2003"
        '
        'Stgroupcode
        '
        Me.Stgroupcode.Caption = "รหัสกลุ่มสินค้า"
        Me.Stgroupcode.FieldName = "Stgroupcode"
        Me.Stgroupcode.Name = "Stgroupcode"
        Me.Stgroupcode.OptionsColumn.AllowEdit = False
        Me.Stgroupcode.OptionsColumn.AllowFocus = False
        Me.Stgroupcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stgroupcode.OptionsFilter.AllowAutoFilter = False
        Me.Stgroupcode.OptionsFilter.AllowFilter = False
        Me.Stgroupcode.Visible = True
        Me.Stgroupcode.VisibleIndex = 0
        Me.Stgroupcode.Width = 140
        '
        'Stgroupdes
        '
        Me.Stgroupdes.Caption = "รายละเอียด"
        Me.Stgroupdes.FieldName = "Stgroupdes"
        Me.Stgroupdes.Name = "Stgroupdes"
        Me.Stgroupdes.OptionsColumn.AllowEdit = False
        Me.Stgroupdes.OptionsColumn.AllowFocus = False
        Me.Stgroupdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Stgroupdes.OptionsFilter.AllowAutoFilter = False
        Me.Stgroupdes.OptionsFilter.AllowFilter = False
        Me.Stgroupdes.Visible = True
        Me.Stgroupdes.VisibleIndex = 1
        Me.Stgroupdes.Width = 564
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
        'Frm_stgroupcode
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
        Me.Name = "Frm_stgroupcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสกลุ่มสินค้า"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekstgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekstgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbStgroupdes As System.Windows.Forms.Label
    Friend WithEvents TxtStgroupdes As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbStgroupcode As System.Windows.Forms.Label
    Friend WithEvents TxtStgroupcode As System.Windows.Forms.TextBox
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
    Friend WithEvents LbBuyacc As System.Windows.Forms.Label
    Friend WithEvents TxtBuyacc As System.Windows.Forms.TextBox
    Friend WithEvents TxtSaleacc As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleacc As System.Windows.Forms.Label
    Friend WithEvents BtnSeekBuyacc As System.Windows.Forms.Button
    Friend WithEvents BtnSeekSaleacc As System.Windows.Forms.Button
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekstgroupcode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekstgroupcode As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekstgroupcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekstgroupcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Stgroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stgroupdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
End Class
