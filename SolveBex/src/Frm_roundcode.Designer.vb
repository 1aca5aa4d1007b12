<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_roundcode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_roundcode))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbRoundbegin = New System.Windows.Forms.Label()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbRoundcode = New System.Windows.Forms.Label()
        Me.TxtRoundcode = New System.Windows.Forms.TextBox()
        Me.PictureBoxBg = New System.Windows.Forms.PictureBox()
        Me.LbRoundend = New System.Windows.Forms.Label()
        Me.TxtRoundbegin = New System.Windows.Forms.MaskedTextBox()
        Me.TxtRoundend = New System.Windows.Forms.MaskedTextBox()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekroundcode = New System.Windows.Forms.Button()
        Me.TxtSeekroundcode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekroundcode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekroundcode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Roundcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Roundbegin = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Roundend = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit19 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit20 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit21 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit22 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit23 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit24 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PictureBoxBg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekroundcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekroundcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'ToolStripSave
        '
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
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
        'ToolTip
        '
        '
        'LbRoundbegin
        '
        Me.LbRoundbegin.AutoSize = True
        Me.LbRoundbegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoundbegin.Location = New System.Drawing.Point(12, 45)
        Me.LbRoundbegin.Name = "LbRoundbegin"
        Me.LbRoundbegin.Size = New System.Drawing.Size(47, 13)
        Me.LbRoundbegin.TabIndex = 68
        Me.LbRoundbegin.Text = "เวลาเริ่ม"
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(276, 14)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbRoundcode
        '
        Me.LbRoundcode.AutoSize = True
        Me.LbRoundcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoundcode.Location = New System.Drawing.Point(12, 19)
        Me.LbRoundcode.Name = "LbRoundcode"
        Me.LbRoundcode.Size = New System.Drawing.Size(45, 13)
        Me.LbRoundcode.TabIndex = 66
        Me.LbRoundcode.Text = "รหัสรอบ"
        '
        'TxtRoundcode
        '
        Me.TxtRoundcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRoundcode.Location = New System.Drawing.Point(113, 16)
        Me.TxtRoundcode.MaxLength = 30
        Me.TxtRoundcode.Name = "TxtRoundcode"
        Me.TxtRoundcode.Size = New System.Drawing.Size(157, 20)
        Me.TxtRoundcode.TabIndex = 0
        '
        'PictureBoxBg
        '
        Me.PictureBoxBg.Image = CType(resources.GetObject("PictureBoxBg.Image"), System.Drawing.Image)
        Me.PictureBoxBg.Location = New System.Drawing.Point(826, 525)
        Me.PictureBoxBg.Name = "PictureBoxBg"
        Me.PictureBoxBg.Size = New System.Drawing.Size(48, 46)
        Me.PictureBoxBg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxBg.TabIndex = 78
        Me.PictureBoxBg.TabStop = False
        '
        'LbRoundend
        '
        Me.LbRoundend.AutoSize = True
        Me.LbRoundend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoundend.Location = New System.Drawing.Point(12, 71)
        Me.LbRoundend.Name = "LbRoundend"
        Me.LbRoundend.Size = New System.Drawing.Size(56, 13)
        Me.LbRoundend.TabIndex = 79
        Me.LbRoundend.Text = "เวลาสิ้นสุด"
        '
        'TxtRoundbegin
        '
        Me.TxtRoundbegin.Location = New System.Drawing.Point(113, 42)
        Me.TxtRoundbegin.Mask = "00:00:00"
        Me.TxtRoundbegin.Name = "TxtRoundbegin"
        Me.TxtRoundbegin.Size = New System.Drawing.Size(157, 20)
        Me.TxtRoundbegin.TabIndex = 1
        Me.TxtRoundbegin.ValidatingType = GetType(Date)
        '
        'TxtRoundend
        '
        Me.TxtRoundend.Location = New System.Drawing.Point(113, 68)
        Me.TxtRoundend.Mask = "00:00:00"
        Me.TxtRoundend.Name = "TxtRoundend"
        Me.TxtRoundend.Size = New System.Drawing.Size(157, 20)
        Me.TxtRoundend.TabIndex = 2
        Me.TxtRoundend.ValidatingType = GetType(Date)
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "view.png")
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 810)
        Me.TabControl.TabIndex = 82
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.TxtRoundcode)
        Me.TabPage1.Controls.Add(Me.TxtRoundend)
        Me.TabPage1.Controls.Add(Me.LbRoundcode)
        Me.TabPage1.Controls.Add(Me.TxtRoundbegin)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.LbRoundend)
        Me.TabPage1.Controls.Add(Me.LbRoundbegin)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลรอบการทำงาน"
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
        Me.TabControlFHD.TabIndex = 83
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekroundcode)
        Me.TabPage4.Controls.Add(Me.TxtSeekroundcode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekroundcode)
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
        'BtnSeekroundcode
        '
        Me.BtnSeekroundcode.Image = CType(resources.GetObject("BtnSeekroundcode.Image"), System.Drawing.Image)
        Me.BtnSeekroundcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekroundcode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekroundcode.Name = "BtnSeekroundcode"
        Me.BtnSeekroundcode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekroundcode.TabIndex = 116
        Me.BtnSeekroundcode.Text = "ค้น (F7)"
        Me.BtnSeekroundcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekroundcode.UseVisualStyleBackColor = True
        '
        'TxtSeekroundcode
        '
        Me.TxtSeekroundcode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekroundcode.MaxLength = 200
        Me.TxtSeekroundcode.Name = "TxtSeekroundcode"
        Me.TxtSeekroundcode.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekroundcode.TabIndex = 115
        '
        'GridControlSeekroundcode
        '
        Me.GridControlSeekroundcode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekroundcode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekroundcode.MainView = Me.GridViewSeekroundcode
        Me.GridControlSeekroundcode.Name = "GridControlSeekroundcode"
        Me.GridControlSeekroundcode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit19, Me.RepositoryItemCalcEdit20, Me.RepositoryItemCalcEdit21, Me.RepositoryItemCalcEdit22, Me.RepositoryItemCalcEdit23, Me.RepositoryItemCalcEdit24, Me.RepositoryItemButtonEdit1})
        Me.GridControlSeekroundcode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekroundcode.TabIndex = 114
        Me.GridControlSeekroundcode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekroundcode})
        '
        'GridViewSeekroundcode
        '
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekroundcode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekroundcode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekroundcode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekroundcode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekroundcode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekroundcode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekroundcode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekroundcode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekroundcode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekroundcode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekroundcode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekroundcode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekroundcode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekroundcode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekroundcode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekroundcode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekroundcode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekroundcode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekroundcode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekroundcode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekroundcode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekroundcode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekroundcode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekroundcode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekroundcode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Roundcode, Me.Roundbegin, Me.Roundend})
        Me.GridViewSeekroundcode.GridControl = Me.GridControlSeekroundcode
        Me.GridViewSeekroundcode.Name = "GridViewSeekroundcode"
        Me.GridViewSeekroundcode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekroundcode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekroundcode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekroundcode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekroundcode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekroundcode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekroundcode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekroundcode.OptionsView.ShowIndicator = False
        Me.GridViewSeekroundcode.PaintStyleName = "Office2003"
        '
        'Roundcode
        '
        Me.Roundcode.Caption = "รหัสรอบ"
        Me.Roundcode.FieldName = "Roundcode"
        Me.Roundcode.Name = "Roundcode"
        Me.Roundcode.OptionsColumn.AllowEdit = False
        Me.Roundcode.OptionsColumn.AllowFocus = False
        Me.Roundcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Roundcode.OptionsFilter.AllowAutoFilter = False
        Me.Roundcode.OptionsFilter.AllowFilter = False
        Me.Roundcode.Visible = True
        Me.Roundcode.VisibleIndex = 0
        Me.Roundcode.Width = 198
        '
        'Roundbegin
        '
        Me.Roundbegin.Caption = "เวลาเริ่ม"
        Me.Roundbegin.FieldName = "Roundbegin"
        Me.Roundbegin.Name = "Roundbegin"
        Me.Roundbegin.OptionsColumn.AllowEdit = False
        Me.Roundbegin.OptionsColumn.AllowFocus = False
        Me.Roundbegin.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Roundbegin.OptionsFilter.AllowAutoFilter = False
        Me.Roundbegin.OptionsFilter.AllowFilter = False
        Me.Roundbegin.Visible = True
        Me.Roundbegin.VisibleIndex = 1
        Me.Roundbegin.Width = 300
        '
        'Roundend
        '
        Me.Roundend.Caption = "เวลาสิ้นสุด"
        Me.Roundend.FieldName = "Roundend"
        Me.Roundend.Name = "Roundend"
        Me.Roundend.OptionsColumn.AllowEdit = False
        Me.Roundend.OptionsColumn.AllowFocus = False
        Me.Roundend.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Roundend.OptionsFilter.AllowAutoFilter = False
        Me.Roundend.OptionsFilter.AllowFilter = False
        Me.Roundend.Visible = True
        Me.Roundend.VisibleIndex = 2
        Me.Roundend.Width = 215
        '
        'RepositoryItemCalcEdit19
        '
        Me.RepositoryItemCalcEdit19.AutoHeight = False
        Me.RepositoryItemCalcEdit19.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit19.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.RepositoryItemCalcEdit19.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit19.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit19.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit19.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit19.Name = "RepositoryItemCalcEdit19"
        '
        'RepositoryItemCalcEdit20
        '
        Me.RepositoryItemCalcEdit20.AutoHeight = False
        Me.RepositoryItemCalcEdit20.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit20.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.RepositoryItemCalcEdit20.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit20.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit20.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit20.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit20.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit20.Name = "RepositoryItemCalcEdit20"
        '
        'RepositoryItemCalcEdit21
        '
        Me.RepositoryItemCalcEdit21.AutoHeight = False
        Me.RepositoryItemCalcEdit21.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit21.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.RepositoryItemCalcEdit21.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit21.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit21.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit21.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit21.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit21.Name = "RepositoryItemCalcEdit21"
        '
        'RepositoryItemCalcEdit22
        '
        Me.RepositoryItemCalcEdit22.AutoHeight = False
        Me.RepositoryItemCalcEdit22.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit22.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.RepositoryItemCalcEdit22.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit22.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit22.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit22.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit22.Name = "RepositoryItemCalcEdit22"
        '
        'RepositoryItemCalcEdit23
        '
        Me.RepositoryItemCalcEdit23.AutoHeight = False
        Me.RepositoryItemCalcEdit23.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit23.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.RepositoryItemCalcEdit23.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit23.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit23.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit23.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit23.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit23.Name = "RepositoryItemCalcEdit23"
        '
        'RepositoryItemCalcEdit24
        '
        Me.RepositoryItemCalcEdit24.AutoHeight = False
        Me.RepositoryItemCalcEdit24.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit24.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.RepositoryItemCalcEdit24.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit24.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit24.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit24.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit24.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit24.Name = "RepositoryItemCalcEdit24"
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'BtnCleartext
        '
        Me.BtnCleartext.Image = CType(resources.GetObject("BtnCleartext.Image"), System.Drawing.Image)
        Me.BtnCleartext.Location = New System.Drawing.Point(613, 12)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 127
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
        '
        'Frm_roundcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1739, 841)
        Me.Controls.Add(Me.TabControlFHD)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.PictureBoxBg)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_roundcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสรอบการทำงาน"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PictureBoxBg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekroundcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekroundcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbRoundbegin As System.Windows.Forms.Label
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbRoundcode As System.Windows.Forms.Label
    Friend WithEvents TxtRoundcode As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxBg As System.Windows.Forms.PictureBox
    Friend WithEvents LbRoundend As System.Windows.Forms.Label
    Friend WithEvents TxtRoundbegin As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TxtRoundend As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekroundcode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekroundcode As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekroundcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekroundcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Roundcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Roundbegin As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCalcEdit19 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit20 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit21 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit22 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit23 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit24 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Roundend As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
End Class
