<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_setaccount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_setaccount))
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnSeekAcccode9 = New System.Windows.Forms.Button()
        Me.BtnSeekAcccode8 = New System.Windows.Forms.Button()
        Me.BtnSeekAcccode7 = New System.Windows.Forms.Button()
        Me.BtnSeekAcccode6 = New System.Windows.Forms.Button()
        Me.LbPurchasereturnacc = New System.Windows.Forms.Label()
        Me.LbSalereturnacc = New System.Windows.Forms.Label()
        Me.LbSalediscountacc = New System.Windows.Forms.Label()
        Me.LbPurchasediscountacc = New System.Windows.Forms.Label()
        Me.TxtPurchasereturnacc = New System.Windows.Forms.TextBox()
        Me.TxtSalereturnacc = New System.Windows.Forms.TextBox()
        Me.TxtSalediscountacc = New System.Windows.Forms.TextBox()
        Me.TxtPurchasediscountacc = New System.Windows.Forms.TextBox()
        Me.BtnSeekAcccode5 = New System.Windows.Forms.Button()
        Me.BtnSeekAcccode4 = New System.Windows.Forms.Button()
        Me.BtnSeekAcccode3 = New System.Windows.Forms.Button()
        Me.BtnSeekAcccode2 = New System.Windows.Forms.Button()
        Me.BtnSeekAcccode1 = New System.Windows.Forms.Button()
        Me.TxtCashacc = New System.Windows.Forms.TextBox()
        Me.TxtBuyacc = New System.Windows.Forms.TextBox()
        Me.TxtSaleacc = New System.Windows.Forms.TextBox()
        Me.TxtBuytaxacc = New System.Windows.Forms.TextBox()
        Me.LbBuytaxacc = New System.Windows.Forms.Label()
        Me.LbBuyacc = New System.Windows.Forms.Label()
        Me.TxtSaletaxacc = New System.Windows.Forms.TextBox()
        Me.LbSaleacc = New System.Windows.Forms.Label()
        Me.LbSaletaxacc = New System.Windows.Forms.Label()
        Me.LbCashacc = New System.Windows.Forms.Label()
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekacccode = New System.Windows.Forms.Button()
        Me.TxtSeekacccode = New System.Windows.Forms.TextBox()
        Me.GridControlSeekacccode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekacccode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Acccode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Accdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit19 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit20 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit21 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit22 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit23 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit24 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BtnSeekAcccode11 = New System.Windows.Forms.Button()
        Me.BtnSeekAcccode10 = New System.Windows.Forms.Button()
        Me.LbApholdtaxacc = New System.Windows.Forms.Label()
        Me.LbArholdtaxacc = New System.Windows.Forms.Label()
        Me.TxtApholdtaxacc = New System.Windows.Forms.TextBox()
        Me.TxtArholdtaxacc = New System.Windows.Forms.TextBox()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekacccode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekacccode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "gear.png")
        Me.ImageList.Images.SetKeyName(2, "printer.png")
        Me.ImageList.Images.SetKeyName(3, "view.png")
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1739, 31)
        Me.ToolStrip.TabIndex = 1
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
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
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
        Me.TabControl.TabIndex = 2
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.BtnSeekAcccode11)
        Me.TabPage1.Controls.Add(Me.BtnSeekAcccode10)
        Me.TabPage1.Controls.Add(Me.LbApholdtaxacc)
        Me.TabPage1.Controls.Add(Me.LbArholdtaxacc)
        Me.TabPage1.Controls.Add(Me.TxtApholdtaxacc)
        Me.TabPage1.Controls.Add(Me.TxtArholdtaxacc)
        Me.TabPage1.Controls.Add(Me.BtnSeekAcccode9)
        Me.TabPage1.Controls.Add(Me.BtnSeekAcccode8)
        Me.TabPage1.Controls.Add(Me.BtnSeekAcccode7)
        Me.TabPage1.Controls.Add(Me.BtnSeekAcccode6)
        Me.TabPage1.Controls.Add(Me.LbPurchasereturnacc)
        Me.TabPage1.Controls.Add(Me.LbSalereturnacc)
        Me.TabPage1.Controls.Add(Me.LbSalediscountacc)
        Me.TabPage1.Controls.Add(Me.LbPurchasediscountacc)
        Me.TabPage1.Controls.Add(Me.TxtPurchasereturnacc)
        Me.TabPage1.Controls.Add(Me.TxtSalereturnacc)
        Me.TabPage1.Controls.Add(Me.TxtSalediscountacc)
        Me.TabPage1.Controls.Add(Me.TxtPurchasediscountacc)
        Me.TabPage1.Controls.Add(Me.BtnSeekAcccode5)
        Me.TabPage1.Controls.Add(Me.BtnSeekAcccode4)
        Me.TabPage1.Controls.Add(Me.BtnSeekAcccode3)
        Me.TabPage1.Controls.Add(Me.BtnSeekAcccode2)
        Me.TabPage1.Controls.Add(Me.BtnSeekAcccode1)
        Me.TabPage1.Controls.Add(Me.TxtCashacc)
        Me.TabPage1.Controls.Add(Me.TxtBuyacc)
        Me.TabPage1.Controls.Add(Me.TxtSaleacc)
        Me.TabPage1.Controls.Add(Me.TxtBuytaxacc)
        Me.TabPage1.Controls.Add(Me.LbBuytaxacc)
        Me.TabPage1.Controls.Add(Me.LbBuyacc)
        Me.TabPage1.Controls.Add(Me.TxtSaletaxacc)
        Me.TabPage1.Controls.Add(Me.LbSaleacc)
        Me.TabPage1.Controls.Add(Me.LbSaletaxacc)
        Me.TabPage1.Controls.Add(Me.LbCashacc)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "รายละเอียดเลขที่เอกสาร"
        '
        'BtnSeekAcccode9
        '
        Me.BtnSeekAcccode9.Image = CType(resources.GetObject("BtnSeekAcccode9.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode9.Location = New System.Drawing.Point(358, 228)
        Me.BtnSeekAcccode9.Name = "BtnSeekAcccode9"
        Me.BtnSeekAcccode9.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode9.TabIndex = 209
        Me.BtnSeekAcccode9.TabStop = False
        Me.BtnSeekAcccode9.UseVisualStyleBackColor = True
        '
        'BtnSeekAcccode8
        '
        Me.BtnSeekAcccode8.Image = CType(resources.GetObject("BtnSeekAcccode8.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode8.Location = New System.Drawing.Point(358, 202)
        Me.BtnSeekAcccode8.Name = "BtnSeekAcccode8"
        Me.BtnSeekAcccode8.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode8.TabIndex = 208
        Me.BtnSeekAcccode8.TabStop = False
        Me.BtnSeekAcccode8.UseVisualStyleBackColor = True
        '
        'BtnSeekAcccode7
        '
        Me.BtnSeekAcccode7.Image = CType(resources.GetObject("BtnSeekAcccode7.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode7.Location = New System.Drawing.Point(358, 176)
        Me.BtnSeekAcccode7.Name = "BtnSeekAcccode7"
        Me.BtnSeekAcccode7.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode7.TabIndex = 207
        Me.BtnSeekAcccode7.TabStop = False
        Me.BtnSeekAcccode7.UseVisualStyleBackColor = True
        '
        'BtnSeekAcccode6
        '
        Me.BtnSeekAcccode6.Image = CType(resources.GetObject("BtnSeekAcccode6.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode6.Location = New System.Drawing.Point(358, 150)
        Me.BtnSeekAcccode6.Name = "BtnSeekAcccode6"
        Me.BtnSeekAcccode6.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode6.TabIndex = 206
        Me.BtnSeekAcccode6.TabStop = False
        Me.BtnSeekAcccode6.UseVisualStyleBackColor = True
        '
        'LbPurchasereturnacc
        '
        Me.LbPurchasereturnacc.AutoSize = True
        Me.LbPurchasereturnacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPurchasereturnacc.Location = New System.Drawing.Point(29, 233)
        Me.LbPurchasereturnacc.Name = "LbPurchasereturnacc"
        Me.LbPurchasereturnacc.Size = New System.Drawing.Size(125, 13)
        Me.LbPurchasereturnacc.TabIndex = 205
        Me.LbPurchasereturnacc.Text = "รหัสเลขที่บัญชีส่งคืนสินค้า"
        '
        'LbSalereturnacc
        '
        Me.LbSalereturnacc.AutoSize = True
        Me.LbSalereturnacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSalereturnacc.Location = New System.Drawing.Point(29, 207)
        Me.LbSalereturnacc.Name = "LbSalereturnacc"
        Me.LbSalereturnacc.Size = New System.Drawing.Size(127, 13)
        Me.LbSalereturnacc.TabIndex = 204
        Me.LbSalereturnacc.Text = "รหัสเลขที่บัญชีรับคืนสินค้า"
        '
        'LbSalediscountacc
        '
        Me.LbSalediscountacc.AutoSize = True
        Me.LbSalediscountacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSalediscountacc.Location = New System.Drawing.Point(29, 181)
        Me.LbSalediscountacc.Name = "LbSalediscountacc"
        Me.LbSalediscountacc.Size = New System.Drawing.Size(124, 13)
        Me.LbSalediscountacc.TabIndex = 203
        Me.LbSalediscountacc.Text = "รหัสเลขที่บัญชีส่วนลดจ่าย"
        '
        'LbPurchasediscountacc
        '
        Me.LbPurchasediscountacc.AutoSize = True
        Me.LbPurchasediscountacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPurchasediscountacc.Location = New System.Drawing.Point(29, 155)
        Me.LbPurchasediscountacc.Name = "LbPurchasediscountacc"
        Me.LbPurchasediscountacc.Size = New System.Drawing.Size(119, 13)
        Me.LbPurchasediscountacc.TabIndex = 202
        Me.LbPurchasediscountacc.Text = "รหัสเลขที่บัญชีส่วนลดรับ"
        '
        'TxtPurchasereturnacc
        '
        Me.TxtPurchasereturnacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPurchasereturnacc.Location = New System.Drawing.Point(230, 230)
        Me.TxtPurchasereturnacc.MaxLength = 30
        Me.TxtPurchasereturnacc.Name = "TxtPurchasereturnacc"
        Me.TxtPurchasereturnacc.Size = New System.Drawing.Size(122, 20)
        Me.TxtPurchasereturnacc.TabIndex = 8
        '
        'TxtSalereturnacc
        '
        Me.TxtSalereturnacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSalereturnacc.Location = New System.Drawing.Point(230, 204)
        Me.TxtSalereturnacc.MaxLength = 30
        Me.TxtSalereturnacc.Name = "TxtSalereturnacc"
        Me.TxtSalereturnacc.Size = New System.Drawing.Size(122, 20)
        Me.TxtSalereturnacc.TabIndex = 7
        '
        'TxtSalediscountacc
        '
        Me.TxtSalediscountacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSalediscountacc.Location = New System.Drawing.Point(230, 178)
        Me.TxtSalediscountacc.MaxLength = 30
        Me.TxtSalediscountacc.Name = "TxtSalediscountacc"
        Me.TxtSalediscountacc.Size = New System.Drawing.Size(122, 20)
        Me.TxtSalediscountacc.TabIndex = 6
        '
        'TxtPurchasediscountacc
        '
        Me.TxtPurchasediscountacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPurchasediscountacc.Location = New System.Drawing.Point(230, 152)
        Me.TxtPurchasediscountacc.MaxLength = 30
        Me.TxtPurchasediscountacc.Name = "TxtPurchasediscountacc"
        Me.TxtPurchasediscountacc.Size = New System.Drawing.Size(122, 20)
        Me.TxtPurchasediscountacc.TabIndex = 5
        '
        'BtnSeekAcccode5
        '
        Me.BtnSeekAcccode5.Image = CType(resources.GetObject("BtnSeekAcccode5.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode5.Location = New System.Drawing.Point(358, 124)
        Me.BtnSeekAcccode5.Name = "BtnSeekAcccode5"
        Me.BtnSeekAcccode5.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode5.TabIndex = 197
        Me.BtnSeekAcccode5.TabStop = False
        Me.BtnSeekAcccode5.UseVisualStyleBackColor = True
        '
        'BtnSeekAcccode4
        '
        Me.BtnSeekAcccode4.Image = CType(resources.GetObject("BtnSeekAcccode4.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode4.Location = New System.Drawing.Point(358, 98)
        Me.BtnSeekAcccode4.Name = "BtnSeekAcccode4"
        Me.BtnSeekAcccode4.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode4.TabIndex = 196
        Me.BtnSeekAcccode4.TabStop = False
        Me.BtnSeekAcccode4.UseVisualStyleBackColor = True
        '
        'BtnSeekAcccode3
        '
        Me.BtnSeekAcccode3.Image = CType(resources.GetObject("BtnSeekAcccode3.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode3.Location = New System.Drawing.Point(358, 72)
        Me.BtnSeekAcccode3.Name = "BtnSeekAcccode3"
        Me.BtnSeekAcccode3.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode3.TabIndex = 195
        Me.BtnSeekAcccode3.TabStop = False
        Me.BtnSeekAcccode3.UseVisualStyleBackColor = True
        '
        'BtnSeekAcccode2
        '
        Me.BtnSeekAcccode2.Image = CType(resources.GetObject("BtnSeekAcccode2.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode2.Location = New System.Drawing.Point(358, 46)
        Me.BtnSeekAcccode2.Name = "BtnSeekAcccode2"
        Me.BtnSeekAcccode2.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode2.TabIndex = 194
        Me.BtnSeekAcccode2.TabStop = False
        Me.BtnSeekAcccode2.UseVisualStyleBackColor = True
        '
        'BtnSeekAcccode1
        '
        Me.BtnSeekAcccode1.Image = CType(resources.GetObject("BtnSeekAcccode1.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode1.Location = New System.Drawing.Point(358, 20)
        Me.BtnSeekAcccode1.Name = "BtnSeekAcccode1"
        Me.BtnSeekAcccode1.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode1.TabIndex = 193
        Me.BtnSeekAcccode1.TabStop = False
        Me.BtnSeekAcccode1.UseVisualStyleBackColor = True
        '
        'TxtCashacc
        '
        Me.TxtCashacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCashacc.Location = New System.Drawing.Point(230, 126)
        Me.TxtCashacc.MaxLength = 30
        Me.TxtCashacc.Name = "TxtCashacc"
        Me.TxtCashacc.Size = New System.Drawing.Size(122, 20)
        Me.TxtCashacc.TabIndex = 4
        '
        'TxtBuyacc
        '
        Me.TxtBuyacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBuyacc.Location = New System.Drawing.Point(230, 100)
        Me.TxtBuyacc.MaxLength = 30
        Me.TxtBuyacc.Name = "TxtBuyacc"
        Me.TxtBuyacc.Size = New System.Drawing.Size(122, 20)
        Me.TxtBuyacc.TabIndex = 3
        '
        'TxtSaleacc
        '
        Me.TxtSaleacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSaleacc.Location = New System.Drawing.Point(230, 74)
        Me.TxtSaleacc.MaxLength = 30
        Me.TxtSaleacc.Name = "TxtSaleacc"
        Me.TxtSaleacc.Size = New System.Drawing.Size(122, 20)
        Me.TxtSaleacc.TabIndex = 2
        '
        'TxtBuytaxacc
        '
        Me.TxtBuytaxacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBuytaxacc.Location = New System.Drawing.Point(230, 48)
        Me.TxtBuytaxacc.MaxLength = 30
        Me.TxtBuytaxacc.Name = "TxtBuytaxacc"
        Me.TxtBuytaxacc.Size = New System.Drawing.Size(122, 20)
        Me.TxtBuytaxacc.TabIndex = 1
        '
        'LbBuytaxacc
        '
        Me.LbBuytaxacc.AutoSize = True
        Me.LbBuytaxacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBuytaxacc.Location = New System.Drawing.Point(29, 51)
        Me.LbBuytaxacc.Name = "LbBuytaxacc"
        Me.LbBuytaxacc.Size = New System.Drawing.Size(99, 13)
        Me.LbBuytaxacc.TabIndex = 192
        Me.LbBuytaxacc.Text = "รหัสเลขบัญชีภาษีซื้อ"
        '
        'LbBuyacc
        '
        Me.LbBuyacc.AutoSize = True
        Me.LbBuyacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBuyacc.Location = New System.Drawing.Point(29, 103)
        Me.LbBuyacc.Name = "LbBuyacc"
        Me.LbBuyacc.Size = New System.Drawing.Size(141, 13)
        Me.LbBuyacc.TabIndex = 189
        Me.LbBuyacc.Text = "รหัสเลขบัญชีสำหรับการจัดซื้อ"
        '
        'TxtSaletaxacc
        '
        Me.TxtSaletaxacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSaletaxacc.Location = New System.Drawing.Point(230, 22)
        Me.TxtSaletaxacc.MaxLength = 30
        Me.TxtSaletaxacc.Name = "TxtSaletaxacc"
        Me.TxtSaletaxacc.Size = New System.Drawing.Size(122, 20)
        Me.TxtSaletaxacc.TabIndex = 0
        '
        'LbSaleacc
        '
        Me.LbSaleacc.AutoSize = True
        Me.LbSaleacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaleacc.Location = New System.Drawing.Point(29, 77)
        Me.LbSaleacc.Name = "LbSaleacc"
        Me.LbSaleacc.Size = New System.Drawing.Size(133, 13)
        Me.LbSaleacc.TabIndex = 187
        Me.LbSaleacc.Text = "รหัสเลขบัญชีสำหรับการขาย"
        '
        'LbSaletaxacc
        '
        Me.LbSaletaxacc.AutoSize = True
        Me.LbSaletaxacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaletaxacc.Location = New System.Drawing.Point(29, 25)
        Me.LbSaletaxacc.Name = "LbSaletaxacc"
        Me.LbSaletaxacc.Size = New System.Drawing.Size(104, 13)
        Me.LbSaletaxacc.TabIndex = 69
        Me.LbSaletaxacc.Text = "รหัสเลขบัญชีภาษีขาย"
        '
        'LbCashacc
        '
        Me.LbCashacc.AutoSize = True
        Me.LbCashacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCashacc.Location = New System.Drawing.Point(29, 129)
        Me.LbCashacc.Name = "LbCashacc"
        Me.LbCashacc.Size = New System.Drawing.Size(97, 13)
        Me.LbCashacc.TabIndex = 80
        Me.LbCashacc.Text = "รหัสเลขบัญชีเงินสด"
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
        Me.TabPage4.Controls.Add(Me.BtnSeekacccode)
        Me.TabPage4.Controls.Add(Me.TxtSeekacccode)
        Me.TabPage4.Controls.Add(Me.GridControlSeekacccode)
        Me.TabPage4.ImageIndex = 3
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
        Me.BtnCleartext.Location = New System.Drawing.Point(613, 11)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 127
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
        'BtnSeekacccode
        '
        Me.BtnSeekacccode.Image = CType(resources.GetObject("BtnSeekacccode.Image"), System.Drawing.Image)
        Me.BtnSeekacccode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekacccode.Location = New System.Drawing.Point(646, 5)
        Me.BtnSeekacccode.Name = "BtnSeekacccode"
        Me.BtnSeekacccode.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekacccode.TabIndex = 116
        Me.BtnSeekacccode.Text = "ค้น (F7)"
        Me.BtnSeekacccode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekacccode.UseVisualStyleBackColor = True
        '
        'TxtSeekacccode
        '
        Me.TxtSeekacccode.Location = New System.Drawing.Point(144, 13)
        Me.TxtSeekacccode.MaxLength = 200
        Me.TxtSeekacccode.Name = "TxtSeekacccode"
        Me.TxtSeekacccode.Size = New System.Drawing.Size(463, 20)
        Me.TxtSeekacccode.TabIndex = 115
        '
        'GridControlSeekacccode
        '
        Me.GridControlSeekacccode.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekacccode.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekacccode.MainView = Me.GridViewSeekacccode
        Me.GridControlSeekacccode.Name = "GridControlSeekacccode"
        Me.GridControlSeekacccode.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit19, Me.RepositoryItemCalcEdit20, Me.RepositoryItemCalcEdit21, Me.RepositoryItemCalcEdit22, Me.RepositoryItemCalcEdit23, Me.RepositoryItemCalcEdit24, Me.RepositoryItemButtonEdit1})
        Me.GridControlSeekacccode.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekacccode.TabIndex = 114
        Me.GridControlSeekacccode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekacccode})
        '
        'GridViewSeekacccode
        '
        Me.GridViewSeekacccode.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekacccode.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekacccode.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekacccode.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekacccode.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekacccode.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekacccode.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekacccode.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekacccode.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekacccode.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekacccode.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekacccode.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekacccode.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekacccode.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekacccode.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekacccode.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekacccode.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekacccode.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekacccode.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekacccode.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekacccode.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekacccode.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekacccode.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekacccode.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekacccode.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekacccode.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekacccode.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekacccode.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekacccode.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekacccode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Acccode, Me.Accdes})
        Me.GridViewSeekacccode.GridControl = Me.GridControlSeekacccode
        Me.GridViewSeekacccode.Name = "GridViewSeekacccode"
        Me.GridViewSeekacccode.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekacccode.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekacccode.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekacccode.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekacccode.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekacccode.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekacccode.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekacccode.OptionsView.ShowIndicator = False
        Me.GridViewSeekacccode.PaintStyleName = "Office2003"
        '
        'Acccode
        '
        Me.Acccode.Caption = "รหัสบัญชี"
        Me.Acccode.FieldName = "Acccode"
        Me.Acccode.Name = "Acccode"
        Me.Acccode.OptionsColumn.AllowEdit = False
        Me.Acccode.OptionsColumn.AllowFocus = False
        Me.Acccode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Acccode.OptionsFilter.AllowAutoFilter = False
        Me.Acccode.OptionsFilter.AllowFilter = False
        Me.Acccode.Visible = True
        Me.Acccode.VisibleIndex = 0
        Me.Acccode.Width = 140
        '
        'Accdes
        '
        Me.Accdes.Caption = "รายละเอียด"
        Me.Accdes.FieldName = "Accdes"
        Me.Accdes.Name = "Accdes"
        Me.Accdes.OptionsColumn.AllowEdit = False
        Me.Accdes.OptionsColumn.AllowFocus = False
        Me.Accdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Accdes.OptionsFilter.AllowAutoFilter = False
        Me.Accdes.OptionsFilter.AllowFilter = False
        Me.Accdes.Visible = True
        Me.Accdes.VisibleIndex = 1
        Me.Accdes.Width = 564
        '
        'RepositoryItemCalcEdit19
        '
        Me.RepositoryItemCalcEdit19.AutoHeight = False
        Me.RepositoryItemCalcEdit19.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit19.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        Me.RepositoryItemCalcEdit20.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        Me.RepositoryItemCalcEdit21.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        Me.RepositoryItemCalcEdit22.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        Me.RepositoryItemCalcEdit23.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        Me.RepositoryItemCalcEdit24.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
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
        'BtnSeekAcccode11
        '
        Me.BtnSeekAcccode11.Image = CType(resources.GetObject("BtnSeekAcccode11.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode11.Location = New System.Drawing.Point(358, 283)
        Me.BtnSeekAcccode11.Name = "BtnSeekAcccode11"
        Me.BtnSeekAcccode11.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode11.TabIndex = 221
        Me.BtnSeekAcccode11.TabStop = False
        Me.BtnSeekAcccode11.UseVisualStyleBackColor = True
        '
        'BtnSeekAcccode10
        '
        Me.BtnSeekAcccode10.Image = CType(resources.GetObject("BtnSeekAcccode10.Image"), System.Drawing.Image)
        Me.BtnSeekAcccode10.Location = New System.Drawing.Point(358, 257)
        Me.BtnSeekAcccode10.Name = "BtnSeekAcccode10"
        Me.BtnSeekAcccode10.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekAcccode10.TabIndex = 220
        Me.BtnSeekAcccode10.TabStop = False
        Me.BtnSeekAcccode10.UseVisualStyleBackColor = True
        '
        'LbApholdtaxacc
        '
        Me.LbApholdtaxacc.AutoSize = True
        Me.LbApholdtaxacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApholdtaxacc.Location = New System.Drawing.Point(29, 288)
        Me.LbApholdtaxacc.Name = "LbApholdtaxacc"
        Me.LbApholdtaxacc.Size = New System.Drawing.Size(195, 13)
        Me.LbApholdtaxacc.TabIndex = 219
        Me.LbApholdtaxacc.Text = "รหัสเลขที่บัญชีภาษีหัก ณ.ที่จ่ายของเจ้าหนี้"
        '
        'LbArholdtaxacc
        '
        Me.LbArholdtaxacc.AutoSize = True
        Me.LbArholdtaxacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArholdtaxacc.Location = New System.Drawing.Point(29, 262)
        Me.LbArholdtaxacc.Name = "LbArholdtaxacc"
        Me.LbArholdtaxacc.Size = New System.Drawing.Size(192, 13)
        Me.LbArholdtaxacc.TabIndex = 218
        Me.LbArholdtaxacc.Text = "รหัสเลขที่บัญชีภาษีหัก ณ.ที่จ่ายของลูกหนี้"
        '
        'TxtApholdtaxacc
        '
        Me.TxtApholdtaxacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtApholdtaxacc.Location = New System.Drawing.Point(230, 285)
        Me.TxtApholdtaxacc.MaxLength = 30
        Me.TxtApholdtaxacc.Name = "TxtApholdtaxacc"
        Me.TxtApholdtaxacc.Size = New System.Drawing.Size(122, 20)
        Me.TxtApholdtaxacc.TabIndex = 10
        '
        'TxtArholdtaxacc
        '
        Me.TxtArholdtaxacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArholdtaxacc.Location = New System.Drawing.Point(230, 259)
        Me.TxtArholdtaxacc.MaxLength = 30
        Me.TxtArholdtaxacc.Name = "TxtArholdtaxacc"
        Me.TxtArholdtaxacc.Size = New System.Drawing.Size(122, 20)
        Me.TxtArholdtaxacc.TabIndex = 9
        '
        'Frm_setaccount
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
        Me.Name = "Frm_setaccount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการตั้งรหัสเพื่อเชื่อมผังบัญชี"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekacccode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekacccode, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TxtCashacc As System.Windows.Forms.TextBox
    Friend WithEvents TxtBuyacc As System.Windows.Forms.TextBox
    Friend WithEvents TxtSaleacc As System.Windows.Forms.TextBox
    Friend WithEvents TxtBuytaxacc As System.Windows.Forms.TextBox
    Friend WithEvents LbBuytaxacc As System.Windows.Forms.Label
    Friend WithEvents LbBuyacc As System.Windows.Forms.Label
    Friend WithEvents TxtSaletaxacc As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleacc As System.Windows.Forms.Label
    Friend WithEvents LbSaletaxacc As System.Windows.Forms.Label
    Friend WithEvents LbCashacc As System.Windows.Forms.Label
    Friend WithEvents BtnSeekAcccode5 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekAcccode4 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekAcccode3 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekAcccode2 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekAcccode1 As System.Windows.Forms.Button
    Friend WithEvents TxtPurchasereturnacc As System.Windows.Forms.TextBox
    Friend WithEvents TxtSalereturnacc As System.Windows.Forms.TextBox
    Friend WithEvents TxtSalediscountacc As System.Windows.Forms.TextBox
    Friend WithEvents TxtPurchasediscountacc As System.Windows.Forms.TextBox
    Friend WithEvents LbPurchasereturnacc As System.Windows.Forms.Label
    Friend WithEvents LbSalereturnacc As System.Windows.Forms.Label
    Friend WithEvents LbSalediscountacc As System.Windows.Forms.Label
    Friend WithEvents LbPurchasediscountacc As System.Windows.Forms.Label
    Friend WithEvents BtnSeekAcccode9 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekAcccode8 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekAcccode7 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekAcccode6 As System.Windows.Forms.Button
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekacccode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekacccode As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekacccode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekacccode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Acccode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Accdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCalcEdit19 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit20 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit21 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit22 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit23 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit24 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents BtnSeekAcccode11 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekAcccode10 As System.Windows.Forms.Button
    Friend WithEvents LbApholdtaxacc As System.Windows.Forms.Label
    Friend WithEvents LbArholdtaxacc As System.Windows.Forms.Label
    Friend WithEvents TxtApholdtaxacc As System.Windows.Forms.TextBox
    Friend WithEvents TxtArholdtaxacc As System.Windows.Forms.TextBox
End Class
