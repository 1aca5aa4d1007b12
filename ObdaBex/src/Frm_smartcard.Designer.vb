<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_smartcard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_smartcard))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TimerSmartcard = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabArcode = New System.Windows.Forms.TabPage()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.TxtPhone = New System.Windows.Forms.TextBox()
        Me.LbPhone = New System.Windows.Forms.Label()
        Me.BtnSmartCard = New System.Windows.Forms.Button()
        Me.TxtArbranchcode = New System.Windows.Forms.TextBox()
        Me.TxtArtaxid = New System.Windows.Forms.TextBox()
        Me.TxtAremail = New System.Windows.Forms.TextBox()
        Me.TxtArtitle = New System.Windows.Forms.TextBox()
        Me.TxtArcode = New System.Windows.Forms.TextBox()
        Me.TxtArname = New System.Windows.Forms.TextBox()
        Me.TxtAraddr1 = New System.Windows.Forms.TextBox()
        Me.TxtArcomments = New System.Windows.Forms.TextBox()
        Me.TxtAraddr2 = New System.Windows.Forms.TextBox()
        Me.LbArbranchcode = New System.Windows.Forms.Label()
        Me.LbArtaxid = New System.Windows.Forms.Label()
        Me.BtnClearImg = New System.Windows.Forms.Button()
        Me.BtnOpenFile = New System.Windows.Forms.Button()
        Me.ComboArlevel = New System.Windows.Forms.ComboBox()
        Me.LbArlevel = New System.Windows.Forms.Label()
        Me.ComboArpricetype = New System.Windows.Forms.ComboBox()
        Me.LbArpricetype = New System.Windows.Forms.Label()
        Me.ComboArsex = New System.Windows.Forms.ComboBox()
        Me.LbArsex = New System.Windows.Forms.Label()
        Me.TxtArbirthday = New System.Windows.Forms.MaskedTextBox()
        Me.LbArbirthday = New System.Windows.Forms.Label()
        Me.LbAremail = New System.Windows.Forms.Label()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.Picture = New System.Windows.Forms.PictureBox()
        Me.ComboArgroupcode = New System.Windows.Forms.ComboBox()
        Me.LbArgroupcode = New System.Windows.Forms.Label()
        Me.LbArtitle = New System.Windows.Forms.Label()
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.LbArname = New System.Windows.Forms.Label()
        Me.LbAraddr = New System.Windows.Forms.Label()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.TabControl.SuspendLayout()
        Me.TabArcode.SuspendLayout()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'TimerSmartcard
        '
        Me.TimerSmartcard.Interval = 2000
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabArcode)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(700, 449)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'TabArcode
        '
        Me.TabArcode.BackColor = System.Drawing.SystemColors.Control
        Me.TabArcode.Controls.Add(Me.BtnExit)
        Me.TabArcode.Controls.Add(Me.BtnOK)
        Me.TabArcode.Controls.Add(Me.TxtPhone)
        Me.TabArcode.Controls.Add(Me.LbPhone)
        Me.TabArcode.Controls.Add(Me.BtnSmartCard)
        Me.TabArcode.Controls.Add(Me.TxtArbranchcode)
        Me.TabArcode.Controls.Add(Me.TxtArtaxid)
        Me.TabArcode.Controls.Add(Me.TxtAremail)
        Me.TabArcode.Controls.Add(Me.TxtArtitle)
        Me.TabArcode.Controls.Add(Me.TxtArcode)
        Me.TabArcode.Controls.Add(Me.TxtArname)
        Me.TabArcode.Controls.Add(Me.TxtAraddr1)
        Me.TabArcode.Controls.Add(Me.TxtArcomments)
        Me.TabArcode.Controls.Add(Me.TxtAraddr2)
        Me.TabArcode.Controls.Add(Me.LbArbranchcode)
        Me.TabArcode.Controls.Add(Me.LbArtaxid)
        Me.TabArcode.Controls.Add(Me.BtnClearImg)
        Me.TabArcode.Controls.Add(Me.BtnOpenFile)
        Me.TabArcode.Controls.Add(Me.ComboArlevel)
        Me.TabArcode.Controls.Add(Me.LbArlevel)
        Me.TabArcode.Controls.Add(Me.ComboArpricetype)
        Me.TabArcode.Controls.Add(Me.LbArpricetype)
        Me.TabArcode.Controls.Add(Me.ComboArsex)
        Me.TabArcode.Controls.Add(Me.LbArsex)
        Me.TabArcode.Controls.Add(Me.TxtArbirthday)
        Me.TabArcode.Controls.Add(Me.LbArbirthday)
        Me.TabArcode.Controls.Add(Me.LbAremail)
        Me.TabArcode.Controls.Add(Me.BtnRefresh)
        Me.TabArcode.Controls.Add(Me.Picture)
        Me.TabArcode.Controls.Add(Me.ComboArgroupcode)
        Me.TabArcode.Controls.Add(Me.LbArgroupcode)
        Me.TabArcode.Controls.Add(Me.LbArtitle)
        Me.TabArcode.Controls.Add(Me.LbArcode)
        Me.TabArcode.Controls.Add(Me.BtnRundoc)
        Me.TabArcode.Controls.Add(Me.LbArname)
        Me.TabArcode.Controls.Add(Me.LbAraddr)
        Me.TabArcode.Controls.Add(Me.LbComments)
        Me.TabArcode.ImageIndex = 0
        Me.TabArcode.Location = New System.Drawing.Point(4, 23)
        Me.TabArcode.Name = "TabArcode"
        Me.TabArcode.Padding = New System.Windows.Forms.Padding(3)
        Me.TabArcode.Size = New System.Drawing.Size(692, 422)
        Me.TabArcode.TabIndex = 0
        Me.TabArcode.Text = "รายละเอียดลูกค้า"
        '
        'BtnExit
        '
        Me.BtnExit.ForeColor = System.Drawing.Color.Black
        Me.BtnExit.Image = CType(resources.GetObject("BtnExit.Image"), System.Drawing.Image)
        Me.BtnExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExit.Location = New System.Drawing.Point(357, 356)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(327, 56)
        Me.BtnExit.TabIndex = 235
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
        Me.BtnOK.Location = New System.Drawing.Point(6, 356)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(345, 56)
        Me.BtnOK.TabIndex = 234
        Me.BtnOK.TabStop = False
        Me.BtnOK.Text = "ตกลง"
        Me.BtnOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'TxtPhone
        '
        Me.TxtPhone.Location = New System.Drawing.Point(91, 173)
        Me.TxtPhone.MaxLength = 30
        Me.TxtPhone.Name = "TxtPhone"
        Me.TxtPhone.Size = New System.Drawing.Size(331, 20)
        Me.TxtPhone.TabIndex = 6
        '
        'LbPhone
        '
        Me.LbPhone.AutoSize = True
        Me.LbPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPhone.Location = New System.Drawing.Point(12, 176)
        Me.LbPhone.Name = "LbPhone"
        Me.LbPhone.Size = New System.Drawing.Size(48, 13)
        Me.LbPhone.TabIndex = 233
        Me.LbPhone.Text = "โทรศัพท์"
        '
        'BtnSmartCard
        '
        Me.BtnSmartCard.Image = CType(resources.GetObject("BtnSmartCard.Image"), System.Drawing.Image)
        Me.BtnSmartCard.Location = New System.Drawing.Point(479, 277)
        Me.BtnSmartCard.Name = "BtnSmartCard"
        Me.BtnSmartCard.Size = New System.Drawing.Size(65, 47)
        Me.BtnSmartCard.TabIndex = 232
        Me.BtnSmartCard.TabStop = False
        Me.BtnSmartCard.UseVisualStyleBackColor = True
        '
        'TxtArbranchcode
        '
        Me.TxtArbranchcode.Location = New System.Drawing.Point(91, 251)
        Me.TxtArbranchcode.MaxLength = 30
        Me.TxtArbranchcode.Name = "TxtArbranchcode"
        Me.TxtArbranchcode.Size = New System.Drawing.Size(331, 20)
        Me.TxtArbranchcode.TabIndex = 10
        '
        'TxtArtaxid
        '
        Me.TxtArtaxid.Location = New System.Drawing.Point(91, 225)
        Me.TxtArtaxid.MaxLength = 30
        Me.TxtArtaxid.Name = "TxtArtaxid"
        Me.TxtArtaxid.Size = New System.Drawing.Size(331, 20)
        Me.TxtArtaxid.TabIndex = 9
        '
        'TxtAremail
        '
        Me.TxtAremail.Location = New System.Drawing.Point(91, 199)
        Me.TxtAremail.MaxLength = 150
        Me.TxtAremail.Name = "TxtAremail"
        Me.TxtAremail.Size = New System.Drawing.Size(331, 20)
        Me.TxtAremail.TabIndex = 7
        '
        'TxtArtitle
        '
        Me.TxtArtitle.Location = New System.Drawing.Point(93, 42)
        Me.TxtArtitle.MaxLength = 50
        Me.TxtArtitle.Name = "TxtArtitle"
        Me.TxtArtitle.Size = New System.Drawing.Size(183, 20)
        Me.TxtArtitle.TabIndex = 1
        '
        'TxtArcode
        '
        Me.TxtArcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcode.Location = New System.Drawing.Point(93, 16)
        Me.TxtArcode.MaxLength = 30
        Me.TxtArcode.Name = "TxtArcode"
        Me.TxtArcode.Size = New System.Drawing.Size(183, 20)
        Me.TxtArcode.TabIndex = 0
        '
        'TxtArname
        '
        Me.TxtArname.Location = New System.Drawing.Point(93, 68)
        Me.TxtArname.MaxLength = 150
        Me.TxtArname.Name = "TxtArname"
        Me.TxtArname.Size = New System.Drawing.Size(329, 20)
        Me.TxtArname.TabIndex = 2
        '
        'TxtAraddr1
        '
        Me.TxtAraddr1.Location = New System.Drawing.Point(91, 121)
        Me.TxtAraddr1.MaxLength = 100
        Me.TxtAraddr1.Name = "TxtAraddr1"
        Me.TxtAraddr1.Size = New System.Drawing.Size(331, 20)
        Me.TxtAraddr1.TabIndex = 4
        '
        'TxtArcomments
        '
        Me.TxtArcomments.Location = New System.Drawing.Point(91, 330)
        Me.TxtArcomments.MaxLength = 255
        Me.TxtArcomments.Name = "TxtArcomments"
        Me.TxtArcomments.Size = New System.Drawing.Size(593, 20)
        Me.TxtArcomments.TabIndex = 15
        '
        'TxtAraddr2
        '
        Me.TxtAraddr2.Location = New System.Drawing.Point(91, 147)
        Me.TxtAraddr2.MaxLength = 100
        Me.TxtAraddr2.Name = "TxtAraddr2"
        Me.TxtAraddr2.Size = New System.Drawing.Size(331, 20)
        Me.TxtAraddr2.TabIndex = 5
        '
        'LbArbranchcode
        '
        Me.LbArbranchcode.AutoSize = True
        Me.LbArbranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArbranchcode.Location = New System.Drawing.Point(10, 254)
        Me.LbArbranchcode.Name = "LbArbranchcode"
        Me.LbArbranchcode.Size = New System.Drawing.Size(48, 13)
        Me.LbArbranchcode.TabIndex = 125
        Me.LbArbranchcode.Text = "รหัสสาขา"
        '
        'LbArtaxid
        '
        Me.LbArtaxid.AutoSize = True
        Me.LbArtaxid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtaxid.Location = New System.Drawing.Point(12, 228)
        Me.LbArtaxid.Name = "LbArtaxid"
        Me.LbArtaxid.Size = New System.Drawing.Size(66, 13)
        Me.LbArtaxid.TabIndex = 124
        Me.LbArtaxid.Text = "เลขประจำตัว"
        '
        'BtnClearImg
        '
        Me.BtnClearImg.Image = CType(resources.GetObject("BtnClearImg.Image"), System.Drawing.Image)
        Me.BtnClearImg.Location = New System.Drawing.Point(619, 276)
        Me.BtnClearImg.Name = "BtnClearImg"
        Me.BtnClearImg.Size = New System.Drawing.Size(65, 47)
        Me.BtnClearImg.TabIndex = 116
        Me.BtnClearImg.TabStop = False
        Me.BtnClearImg.UseVisualStyleBackColor = True
        '
        'BtnOpenFile
        '
        Me.BtnOpenFile.Image = CType(resources.GetObject("BtnOpenFile.Image"), System.Drawing.Image)
        Me.BtnOpenFile.Location = New System.Drawing.Point(548, 276)
        Me.BtnOpenFile.Name = "BtnOpenFile"
        Me.BtnOpenFile.Size = New System.Drawing.Size(65, 47)
        Me.BtnOpenFile.TabIndex = 115
        Me.BtnOpenFile.TabStop = False
        Me.BtnOpenFile.UseVisualStyleBackColor = True
        '
        'ComboArlevel
        '
        Me.ComboArlevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArlevel.FormattingEnabled = True
        Me.ComboArlevel.Items.AddRange(New Object() {"A = ดีมาก", "B = ดี", "C = ปานกลาง", "D = พอใช้", "E = แย่", "F = Black list"})
        Me.ComboArlevel.Location = New System.Drawing.Point(285, 303)
        Me.ComboArlevel.Name = "ComboArlevel"
        Me.ComboArlevel.Size = New System.Drawing.Size(137, 21)
        Me.ComboArlevel.TabIndex = 14
        '
        'LbArlevel
        '
        Me.LbArlevel.AutoSize = True
        Me.LbArlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArlevel.Location = New System.Drawing.Point(222, 306)
        Me.LbArlevel.Name = "LbArlevel"
        Me.LbArlevel.Size = New System.Drawing.Size(57, 13)
        Me.LbArlevel.TabIndex = 112
        Me.LbArlevel.Text = "ระดับลูกค้า"
        '
        'ComboArpricetype
        '
        Me.ComboArpricetype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArpricetype.FormattingEnabled = True
        Me.ComboArpricetype.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "L"})
        Me.ComboArpricetype.Location = New System.Drawing.Point(91, 303)
        Me.ComboArpricetype.Name = "ComboArpricetype"
        Me.ComboArpricetype.Size = New System.Drawing.Size(110, 21)
        Me.ComboArpricetype.TabIndex = 13
        '
        'LbArpricetype
        '
        Me.LbArpricetype.AutoSize = True
        Me.LbArpricetype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArpricetype.Location = New System.Drawing.Point(10, 306)
        Me.LbArpricetype.Name = "LbArpricetype"
        Me.LbArpricetype.Size = New System.Drawing.Size(50, 13)
        Me.LbArpricetype.TabIndex = 110
        Me.LbArpricetype.Text = "ราคาที่ใช้"
        '
        'ComboArsex
        '
        Me.ComboArsex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArsex.FormattingEnabled = True
        Me.ComboArsex.Items.AddRange(New Object() {"N = ไม่ระบุ", "M = ชาย", "F = หญิง"})
        Me.ComboArsex.Location = New System.Drawing.Point(285, 277)
        Me.ComboArsex.Name = "ComboArsex"
        Me.ComboArsex.Size = New System.Drawing.Size(137, 21)
        Me.ComboArsex.TabIndex = 12
        '
        'LbArsex
        '
        Me.LbArsex.AutoSize = True
        Me.LbArsex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArsex.Location = New System.Drawing.Point(222, 280)
        Me.LbArsex.Name = "LbArsex"
        Me.LbArsex.Size = New System.Drawing.Size(28, 13)
        Me.LbArsex.TabIndex = 107
        Me.LbArsex.Text = "เพศ"
        '
        'TxtArbirthday
        '
        Me.TxtArbirthday.Location = New System.Drawing.Point(91, 277)
        Me.TxtArbirthday.Mask = "00/00/0000"
        Me.TxtArbirthday.Name = "TxtArbirthday"
        Me.TxtArbirthday.Size = New System.Drawing.Size(110, 20)
        Me.TxtArbirthday.TabIndex = 11
        Me.TxtArbirthday.ValidatingType = GetType(Date)
        '
        'LbArbirthday
        '
        Me.LbArbirthday.AutoSize = True
        Me.LbArbirthday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArbirthday.Location = New System.Drawing.Point(10, 280)
        Me.LbArbirthday.Name = "LbArbirthday"
        Me.LbArbirthday.Size = New System.Drawing.Size(40, 13)
        Me.LbArbirthday.TabIndex = 105
        Me.LbArbirthday.Text = "วันเกิด"
        '
        'LbAremail
        '
        Me.LbAremail.AutoSize = True
        Me.LbAremail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAremail.Location = New System.Drawing.Point(12, 202)
        Me.LbAremail.Name = "LbAremail"
        Me.LbAremail.Size = New System.Drawing.Size(36, 13)
        Me.LbAremail.TabIndex = 101
        Me.LbAremail.Text = "E-Mail"
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Image = CType(resources.GetObject("BtnRefresh.Image"), System.Drawing.Image)
        Me.BtnRefresh.Location = New System.Drawing.Point(428, 88)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(45, 30)
        Me.BtnRefresh.TabIndex = 100
        Me.BtnRefresh.TabStop = False
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'Picture
        '
        Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture.Location = New System.Drawing.Point(479, 16)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(205, 256)
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture.TabIndex = 99
        Me.Picture.TabStop = False
        '
        'ComboArgroupcode
        '
        Me.ComboArgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArgroupcode.FormattingEnabled = True
        Me.ComboArgroupcode.Location = New System.Drawing.Point(93, 94)
        Me.ComboArgroupcode.Name = "ComboArgroupcode"
        Me.ComboArgroupcode.Size = New System.Drawing.Size(329, 21)
        Me.ComboArgroupcode.TabIndex = 3
        '
        'LbArgroupcode
        '
        Me.LbArgroupcode.AutoSize = True
        Me.LbArgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArgroupcode.Location = New System.Drawing.Point(12, 97)
        Me.LbArgroupcode.Name = "LbArgroupcode"
        Me.LbArgroupcode.Size = New System.Drawing.Size(71, 13)
        Me.LbArgroupcode.TabIndex = 97
        Me.LbArgroupcode.Text = "รหัสกลุ่มลูกค้า"
        '
        'LbArtitle
        '
        Me.LbArtitle.AutoSize = True
        Me.LbArtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtitle.Location = New System.Drawing.Point(12, 45)
        Me.LbArtitle.Name = "LbArtitle"
        Me.LbArtitle.Size = New System.Drawing.Size(65, 13)
        Me.LbArtitle.TabIndex = 90
        Me.LbArtitle.Text = "คำนำหน้าชื่อ"
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.Location = New System.Drawing.Point(12, 19)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(51, 13)
        Me.LbArcode.TabIndex = 69
        Me.LbArcode.Text = "รหัสลูกค้า"
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(285, 16)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(44, 46)
        Me.BtnRundoc.TabIndex = 2
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'LbArname
        '
        Me.LbArname.AutoSize = True
        Me.LbArname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArname.Location = New System.Drawing.Point(12, 71)
        Me.LbArname.Name = "LbArname"
        Me.LbArname.Size = New System.Drawing.Size(20, 13)
        Me.LbArname.TabIndex = 73
        Me.LbArname.Text = "ชื่อ"
        '
        'LbAraddr
        '
        Me.LbAraddr.AutoSize = True
        Me.LbAraddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAraddr.Location = New System.Drawing.Point(12, 124)
        Me.LbAraddr.Name = "LbAraddr"
        Me.LbAraddr.Size = New System.Drawing.Size(27, 13)
        Me.LbAraddr.TabIndex = 75
        Me.LbAraddr.Text = "ที่อยู่"
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(12, 333)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 80
        Me.LbComments.Text = "หมายเหตุ"
        '
        'Frm_smartcard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 449)
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_smartcard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รหัสลูกค้า"
        Me.TabControl.ResumeLayout(False)
        Me.TabArcode.ResumeLayout(False)
        Me.TabArcode.PerformLayout()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TimerSmartcard As System.Windows.Forms.Timer
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabArcode As System.Windows.Forms.TabPage
    Friend WithEvents TxtPhone As System.Windows.Forms.TextBox
    Friend WithEvents LbPhone As System.Windows.Forms.Label
    Friend WithEvents BtnSmartCard As System.Windows.Forms.Button
    Friend WithEvents TxtArbranchcode As System.Windows.Forms.TextBox
    Friend WithEvents TxtArtaxid As System.Windows.Forms.TextBox
    Friend WithEvents TxtAremail As System.Windows.Forms.TextBox
    Friend WithEvents TxtArtitle As System.Windows.Forms.TextBox
    Friend WithEvents TxtArcode As System.Windows.Forms.TextBox
    Friend WithEvents TxtArname As System.Windows.Forms.TextBox
    Friend WithEvents TxtAraddr1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtArcomments As System.Windows.Forms.TextBox
    Friend WithEvents TxtAraddr2 As System.Windows.Forms.TextBox
    Friend WithEvents LbArbranchcode As System.Windows.Forms.Label
    Friend WithEvents LbArtaxid As System.Windows.Forms.Label
    Friend WithEvents BtnClearImg As System.Windows.Forms.Button
    Friend WithEvents BtnOpenFile As System.Windows.Forms.Button
    Friend WithEvents ComboArlevel As System.Windows.Forms.ComboBox
    Friend WithEvents LbArlevel As System.Windows.Forms.Label
    Friend WithEvents ComboArpricetype As System.Windows.Forms.ComboBox
    Friend WithEvents LbArpricetype As System.Windows.Forms.Label
    Friend WithEvents ComboArsex As System.Windows.Forms.ComboBox
    Friend WithEvents LbArsex As System.Windows.Forms.Label
    Friend WithEvents TxtArbirthday As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LbArbirthday As System.Windows.Forms.Label
    Friend WithEvents LbAremail As System.Windows.Forms.Label
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents Picture As System.Windows.Forms.PictureBox
    Friend WithEvents ComboArgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents LbArgroupcode As System.Windows.Forms.Label
    Friend WithEvents LbArtitle As System.Windows.Forms.Label
    Friend WithEvents LbArcode As System.Windows.Forms.Label
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents LbArname As System.Windows.Forms.Label
    Friend WithEvents LbAraddr As System.Windows.Forms.Label
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
End Class
