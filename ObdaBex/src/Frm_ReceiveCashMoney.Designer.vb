Partial Class Frm_receivecashmoney
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_receivecashmoney))
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.BtnCredit = New System.Windows.Forms.Button
        Me.LbTotalmoney = New System.Windows.Forms.Label
        Me.BtnCash = New System.Windows.Forms.Button
        Me.BtnCheque = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelPersonname = New System.Windows.Forms.Label
        Me.LabelPersoncode = New System.Windows.Forms.Label
        Me.LabelTaxtype = New System.Windows.Forms.Label
        Me.LabelDocno = New System.Windows.Forms.Label
        Me.LabelTaxdoc = New System.Windows.Forms.Label
        Me.BtnUp = New System.Windows.Forms.Button
        Me.BtnDown = New System.Windows.Forms.Button
        Me.BtnDel = New System.Windows.Forms.Button
        Me.BtnTrans = New System.Windows.Forms.Button
        Me.BtnClosesale = New System.Windows.Forms.Button
        Me.BtnOpencashdrawer = New System.Windows.Forms.Button
        Me.BtnPrintbill = New System.Windows.Forms.Button
        Me.BtnOther = New System.Windows.Forms.Button
        Me.LbChangemoney = New System.Windows.Forms.Label
        Me.LbTotalrecivemoney = New System.Windows.Forms.Label
        Me.TxtChangemoney = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TxtRecvmoney = New System.Windows.Forms.TextBox
        Me.TxtTotalmoney = New System.Windows.Forms.TextBox
        Me.Calc = New Infragistics.Win.UltraWinEditors.UltraWinCalc.UltraCalculator
        Me.GridControl = New DevExpress.XtraGrid.GridControl
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Paytype = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Part = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Accnumber = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Accdays = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Cashmoney = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Acccode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.PrintBillSlip = New System.Drawing.Printing.PrintDocument
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerCalc = New System.Windows.Forms.Timer(Me.components)
        Me.PrintOpencash = New System.Drawing.Printing.PrintDocument
        Me.LbMemberscore = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Calc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCredit
        '
        Me.BtnCredit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnCredit.Image = CType(resources.GetObject("BtnCredit.Image"), System.Drawing.Image)
        Me.BtnCredit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCredit.Location = New System.Drawing.Point(421, 87)
        Me.BtnCredit.Name = "BtnCredit"
        Me.BtnCredit.Size = New System.Drawing.Size(79, 61)
        Me.BtnCredit.TabIndex = 2
        Me.BtnCredit.TabStop = False
        Me.BtnCredit.Text = "บัตรเครดิต"
        Me.BtnCredit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCredit.UseVisualStyleBackColor = True
        '
        'LbTotalmoney
        '
        Me.LbTotalmoney.AutoSize = True
        Me.LbTotalmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalmoney.ForeColor = System.Drawing.Color.White
        Me.LbTotalmoney.Location = New System.Drawing.Point(15, 0)
        Me.LbTotalmoney.Name = "LbTotalmoney"
        Me.LbTotalmoney.Size = New System.Drawing.Size(62, 24)
        Me.LbTotalmoney.TabIndex = 0
        Me.LbTotalmoney.Text = "รวมเงิน"
        '
        'BtnCash
        '
        Me.BtnCash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnCash.Image = CType(resources.GetObject("BtnCash.Image"), System.Drawing.Image)
        Me.BtnCash.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCash.Location = New System.Drawing.Point(336, 87)
        Me.BtnCash.Name = "BtnCash"
        Me.BtnCash.Size = New System.Drawing.Size(79, 61)
        Me.BtnCash.TabIndex = 1
        Me.BtnCash.TabStop = False
        Me.BtnCash.Text = "เงินสด"
        Me.BtnCash.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCash.UseVisualStyleBackColor = True
        '
        'BtnCheque
        '
        Me.BtnCheque.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnCheque.Image = CType(resources.GetObject("BtnCheque.Image"), System.Drawing.Image)
        Me.BtnCheque.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCheque.Location = New System.Drawing.Point(506, 87)
        Me.BtnCheque.Name = "BtnCheque"
        Me.BtnCheque.Size = New System.Drawing.Size(79, 61)
        Me.BtnCheque.TabIndex = 3
        Me.BtnCheque.TabStop = False
        Me.BtnCheque.Text = "เช็ค"
        Me.BtnCheque.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCheque.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LbMemberscore)
        Me.GroupBox1.Controls.Add(Me.LabelPersonname)
        Me.GroupBox1.Controls.Add(Me.LabelPersoncode)
        Me.GroupBox1.Controls.Add(Me.LabelTaxtype)
        Me.GroupBox1.Controls.Add(Me.LabelDocno)
        Me.GroupBox1.Controls.Add(Me.LabelTaxdoc)
        Me.GroupBox1.Controls.Add(Me.BtnUp)
        Me.GroupBox1.Controls.Add(Me.BtnDown)
        Me.GroupBox1.Controls.Add(Me.BtnDel)
        Me.GroupBox1.Location = New System.Drawing.Point(337, 154)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(419, 65)
        Me.GroupBox1.TabIndex = 98
        Me.GroupBox1.TabStop = False
        '
        'LabelPersonname
        '
        Me.LabelPersonname.AutoSize = True
        Me.LabelPersonname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelPersonname.Location = New System.Drawing.Point(102, 46)
        Me.LabelPersonname.Name = "LabelPersonname"
        Me.LabelPersonname.Size = New System.Drawing.Size(92, 13)
        Me.LabelPersonname.TabIndex = 102
        Me.LabelPersonname.Text = "LabelPersonname"
        Me.LabelPersonname.Visible = False
        '
        'LabelPersoncode
        '
        Me.LabelPersoncode.AutoSize = True
        Me.LabelPersoncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelPersoncode.Location = New System.Drawing.Point(6, 46)
        Me.LabelPersoncode.Name = "LabelPersoncode"
        Me.LabelPersoncode.Size = New System.Drawing.Size(90, 13)
        Me.LabelPersoncode.TabIndex = 101
        Me.LabelPersoncode.Text = "LabelPersoncode"
        Me.LabelPersoncode.Visible = False
        '
        'LabelTaxtype
        '
        Me.LabelTaxtype.AutoSize = True
        Me.LabelTaxtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTaxtype.Location = New System.Drawing.Point(6, 11)
        Me.LabelTaxtype.Name = "LabelTaxtype"
        Me.LabelTaxtype.Size = New System.Drawing.Size(71, 13)
        Me.LabelTaxtype.TabIndex = 100
        Me.LabelTaxtype.Text = "LabelTaxtype"
        Me.LabelTaxtype.Visible = False
        '
        'LabelDocno
        '
        Me.LabelDocno.AutoSize = True
        Me.LabelDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelDocno.Location = New System.Drawing.Point(119, 29)
        Me.LabelDocno.Name = "LabelDocno"
        Me.LabelDocno.Size = New System.Drawing.Size(75, 13)
        Me.LabelDocno.TabIndex = 79
        Me.LabelDocno.Text = "LabelDocno"
        Me.LabelDocno.Visible = False
        '
        'LabelTaxdoc
        '
        Me.LabelTaxdoc.AutoSize = True
        Me.LabelTaxdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTaxdoc.ForeColor = System.Drawing.Color.Green
        Me.LabelTaxdoc.Location = New System.Drawing.Point(6, 29)
        Me.LabelTaxdoc.Name = "LabelTaxdoc"
        Me.LabelTaxdoc.Size = New System.Drawing.Size(103, 13)
        Me.LabelTaxdoc.TabIndex = 99
        Me.LabelTaxdoc.Text = "เลขที่ใบกำกับภาษี"
        '
        'BtnUp
        '
        Me.BtnUp.Image = CType(resources.GetObject("BtnUp.Image"), System.Drawing.Image)
        Me.BtnUp.Location = New System.Drawing.Point(257, 11)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(48, 48)
        Me.BtnUp.TabIndex = 0
        Me.BtnUp.TabStop = False
        Me.BtnUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnUp.UseVisualStyleBackColor = True
        '
        'BtnDown
        '
        Me.BtnDown.Image = CType(resources.GetObject("BtnDown.Image"), System.Drawing.Image)
        Me.BtnDown.Location = New System.Drawing.Point(311, 11)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(48, 48)
        Me.BtnDown.TabIndex = 1
        Me.BtnDown.TabStop = False
        Me.BtnDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDown.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnDel.Image = CType(resources.GetObject("BtnDel.Image"), System.Drawing.Image)
        Me.BtnDel.Location = New System.Drawing.Point(365, 11)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(48, 48)
        Me.BtnDel.TabIndex = 2
        Me.BtnDel.TabStop = False
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnTrans
        '
        Me.BtnTrans.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnTrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnTrans.Image = CType(resources.GetObject("BtnTrans.Image"), System.Drawing.Image)
        Me.BtnTrans.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTrans.Location = New System.Drawing.Point(591, 87)
        Me.BtnTrans.Name = "BtnTrans"
        Me.BtnTrans.Size = New System.Drawing.Size(79, 61)
        Me.BtnTrans.TabIndex = 4
        Me.BtnTrans.TabStop = False
        Me.BtnTrans.Text = "เงินโอน"
        Me.BtnTrans.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnTrans.UseVisualStyleBackColor = True
        '
        'BtnClosesale
        '
        Me.BtnClosesale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnClosesale.Image = CType(resources.GetObject("BtnClosesale.Image"), System.Drawing.Image)
        Me.BtnClosesale.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnClosesale.Location = New System.Drawing.Point(513, 473)
        Me.BtnClosesale.Name = "BtnClosesale"
        Me.BtnClosesale.Size = New System.Drawing.Size(242, 55)
        Me.BtnClosesale.TabIndex = 9
        Me.BtnClosesale.TabStop = False
        Me.BtnClosesale.Text = "ปิดการขาย (F12)"
        Me.BtnClosesale.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnClosesale.UseVisualStyleBackColor = True
        '
        'BtnOpencashdrawer
        '
        Me.BtnOpencashdrawer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnOpencashdrawer.Image = CType(resources.GetObject("BtnOpencashdrawer.Image"), System.Drawing.Image)
        Me.BtnOpencashdrawer.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnOpencashdrawer.Location = New System.Drawing.Point(254, 473)
        Me.BtnOpencashdrawer.Name = "BtnOpencashdrawer"
        Me.BtnOpencashdrawer.Size = New System.Drawing.Size(253, 55)
        Me.BtnOpencashdrawer.TabIndex = 8
        Me.BtnOpencashdrawer.TabStop = False
        Me.BtnOpencashdrawer.Text = "เปิดลิ้นชัก (F6)"
        Me.BtnOpencashdrawer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnOpencashdrawer.UseVisualStyleBackColor = True
        '
        'BtnPrintbill
        '
        Me.BtnPrintbill.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnPrintbill.Image = CType(resources.GetObject("BtnPrintbill.Image"), System.Drawing.Image)
        Me.BtnPrintbill.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPrintbill.Location = New System.Drawing.Point(6, 473)
        Me.BtnPrintbill.Name = "BtnPrintbill"
        Me.BtnPrintbill.Size = New System.Drawing.Size(242, 55)
        Me.BtnPrintbill.TabIndex = 7
        Me.BtnPrintbill.TabStop = False
        Me.BtnPrintbill.Text = "พิมพ์ใบเสร็จรับเงิน (F5)"
        Me.BtnPrintbill.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrintbill.UseVisualStyleBackColor = True
        '
        'BtnOther
        '
        Me.BtnOther.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnOther.Image = CType(resources.GetObject("BtnOther.Image"), System.Drawing.Image)
        Me.BtnOther.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnOther.Location = New System.Drawing.Point(676, 87)
        Me.BtnOther.Name = "BtnOther"
        Me.BtnOther.Size = New System.Drawing.Size(79, 61)
        Me.BtnOther.TabIndex = 5
        Me.BtnOther.TabStop = False
        Me.BtnOther.Text = "อื่นๆ"
        Me.BtnOther.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnOther.UseVisualStyleBackColor = True
        '
        'LbChangemoney
        '
        Me.LbChangemoney.AutoSize = True
        Me.LbChangemoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbChangemoney.ForeColor = System.Drawing.Color.Lime
        Me.LbChangemoney.Location = New System.Drawing.Point(502, 0)
        Me.LbChangemoney.Name = "LbChangemoney"
        Me.LbChangemoney.Size = New System.Drawing.Size(69, 24)
        Me.LbChangemoney.TabIndex = 4
        Me.LbChangemoney.Text = "ทอนเงิน"
        '
        'LbTotalrecivemoney
        '
        Me.LbTotalrecivemoney.AutoSize = True
        Me.LbTotalrecivemoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalrecivemoney.ForeColor = System.Drawing.Color.Yellow
        Me.LbTotalrecivemoney.Location = New System.Drawing.Point(263, 0)
        Me.LbTotalrecivemoney.Name = "LbTotalrecivemoney"
        Me.LbTotalrecivemoney.Size = New System.Drawing.Size(54, 24)
        Me.LbTotalrecivemoney.TabIndex = 2
        Me.LbTotalrecivemoney.Text = "รับเงิน"
        '
        'TxtChangemoney
        '
        Me.TxtChangemoney.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TxtChangemoney.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtChangemoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtChangemoney.ForeColor = System.Drawing.Color.Lime
        Me.TxtChangemoney.Location = New System.Drawing.Point(525, 27)
        Me.TxtChangemoney.Name = "TxtChangemoney"
        Me.TxtChangemoney.Size = New System.Drawing.Size(185, 33)
        Me.TxtChangemoney.TabIndex = 5
        Me.TxtChangemoney.TabStop = False
        Me.TxtChangemoney.Text = "0.00"
        Me.TxtChangemoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LbChangemoney)
        Me.Panel1.Controls.Add(Me.TxtChangemoney)
        Me.Panel1.Controls.Add(Me.LbTotalrecivemoney)
        Me.Panel1.Controls.Add(Me.TxtRecvmoney)
        Me.Panel1.Controls.Add(Me.LbTotalmoney)
        Me.Panel1.Controls.Add(Me.TxtTotalmoney)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(750, 67)
        Me.Panel1.TabIndex = 83
        '
        'TxtRecvmoney
        '
        Me.TxtRecvmoney.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TxtRecvmoney.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtRecvmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtRecvmoney.ForeColor = System.Drawing.Color.Yellow
        Me.TxtRecvmoney.Location = New System.Drawing.Point(267, 27)
        Me.TxtRecvmoney.Name = "TxtRecvmoney"
        Me.TxtRecvmoney.Size = New System.Drawing.Size(185, 33)
        Me.TxtRecvmoney.TabIndex = 3
        Me.TxtRecvmoney.TabStop = False
        Me.TxtRecvmoney.Text = "0.00"
        Me.TxtRecvmoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtTotalmoney
        '
        Me.TxtTotalmoney.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TxtTotalmoney.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtTotalmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtTotalmoney.ForeColor = System.Drawing.Color.White
        Me.TxtTotalmoney.Location = New System.Drawing.Point(19, 27)
        Me.TxtTotalmoney.Name = "TxtTotalmoney"
        Me.TxtTotalmoney.Size = New System.Drawing.Size(185, 33)
        Me.TxtTotalmoney.TabIndex = 1
        Me.TxtTotalmoney.TabStop = False
        Me.TxtTotalmoney.Text = "0.00"
        Me.TxtTotalmoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Calc
        '
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.FontData.SizeInPoints = 9.0!
        Me.Calc.ButtonAppearance = Appearance9
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.FontData.SizeInPoints = 32.0!
        Me.Calc.EditAppearance = Appearance10
        Me.Calc.Location = New System.Drawing.Point(6, 87)
        Me.Calc.Name = "Calc"
        Me.Calc.Size = New System.Drawing.Size(324, 380)
        Me.Calc.TabIndex = 0
        Me.Calc.Text = "0."
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(336, 225)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.Size = New System.Drawing.Size(420, 239)
        Me.GridControl.TabIndex = 6
        Me.GridControl.TabStop = False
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
        Me.GridView.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridView.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridView.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridView.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridView.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridView.Appearance.FilterPanel.Options.UseForeColor = True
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Paytype, Me.Part, Me.Accnumber, Me.Accdays, Me.Cashmoney, Me.Acccode})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowColumnResizing = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.EnableAppearanceOddRow = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.PaintStyleName = "Office2003"
        '
        'Item
        '
        Me.Item.Caption = "No."
        Me.Item.FieldName = "Item"
        Me.Item.Name = "Item"
        Me.Item.OptionsColumn.AllowEdit = False
        Me.Item.OptionsColumn.AllowFocus = False
        Me.Item.OptionsFilter.AllowAutoFilter = False
        Me.Item.OptionsFilter.AllowFilter = False
        Me.Item.Width = 100
        '
        'Paytype
        '
        Me.Paytype.Caption = "การชำระ"
        Me.Paytype.FieldName = "Paytype"
        Me.Paytype.Name = "Paytype"
        Me.Paytype.OptionsColumn.AllowEdit = False
        Me.Paytype.OptionsColumn.AllowFocus = False
        Me.Paytype.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Paytype.OptionsFilter.AllowAutoFilter = False
        Me.Paytype.OptionsFilter.AllowFilter = False
        Me.Paytype.Visible = True
        Me.Paytype.VisibleIndex = 0
        Me.Paytype.Width = 60
        '
        'Part
        '
        Me.Part.Caption = "รายการ"
        Me.Part.FieldName = "Part"
        Me.Part.Name = "Part"
        Me.Part.OptionsColumn.AllowEdit = False
        Me.Part.OptionsColumn.AllowFocus = False
        Me.Part.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Part.OptionsFilter.AllowAutoFilter = False
        Me.Part.OptionsFilter.AllowFilter = False
        Me.Part.Visible = True
        Me.Part.VisibleIndex = 1
        Me.Part.Width = 180
        '
        'Accnumber
        '
        Me.Accnumber.Caption = "เลขที่"
        Me.Accnumber.FieldName = "Accnumber"
        Me.Accnumber.Name = "Accnumber"
        Me.Accnumber.OptionsColumn.AllowEdit = False
        Me.Accnumber.OptionsColumn.AllowFocus = False
        Me.Accnumber.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Accnumber.OptionsFilter.AllowAutoFilter = False
        Me.Accnumber.OptionsFilter.AllowFilter = False
        Me.Accnumber.Visible = True
        Me.Accnumber.VisibleIndex = 2
        '
        'Accdays
        '
        Me.Accdays.Caption = "ลงวันที่"
        Me.Accdays.FieldName = "Accdays"
        Me.Accdays.Name = "Accdays"
        Me.Accdays.OptionsColumn.AllowEdit = False
        Me.Accdays.OptionsColumn.AllowFocus = False
        Me.Accdays.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Accdays.OptionsFilter.AllowAutoFilter = False
        Me.Accdays.OptionsFilter.AllowFilter = False
        Me.Accdays.Visible = True
        Me.Accdays.VisibleIndex = 3
        '
        'Cashmoney
        '
        Me.Cashmoney.Caption = "จำนวนเงิน"
        Me.Cashmoney.DisplayFormat.FormatString = "n2"
        Me.Cashmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Cashmoney.FieldName = "Cashmoney"
        Me.Cashmoney.Name = "Cashmoney"
        Me.Cashmoney.OptionsColumn.AllowEdit = False
        Me.Cashmoney.OptionsColumn.AllowFocus = False
        Me.Cashmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Cashmoney.OptionsFilter.AllowAutoFilter = False
        Me.Cashmoney.OptionsFilter.AllowFilter = False
        Me.Cashmoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Cashmoney.Visible = True
        Me.Cashmoney.VisibleIndex = 4
        Me.Cashmoney.Width = 82
        '
        'Acccode
        '
        Me.Acccode.Caption = "Acccode"
        Me.Acccode.FieldName = "Acccode"
        Me.Acccode.Name = "Acccode"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(771, 561)
        Me.TabControl.TabIndex = 100
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.Calc)
        Me.TabPage1.Controls.Add(Me.BtnCredit)
        Me.TabPage1.Controls.Add(Me.BtnPrintbill)
        Me.TabPage1.Controls.Add(Me.BtnCash)
        Me.TabPage1.Controls.Add(Me.BtnOpencashdrawer)
        Me.TabPage1.Controls.Add(Me.BtnCheque)
        Me.TabPage1.Controls.Add(Me.BtnOther)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.BtnClosesale)
        Me.TabPage1.Controls.Add(Me.BtnTrans)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(763, 534)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลการรับเงิน"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'LbMemberscore
        '
        Me.LbMemberscore.AutoSize = True
        Me.LbMemberscore.Location = New System.Drawing.Point(119, 11)
        Me.LbMemberscore.Name = "LbMemberscore"
        Me.LbMemberscore.Size = New System.Drawing.Size(100, 13)
        Me.LbMemberscore.TabIndex = 103
        Me.LbMemberscore.Text = "Label Memberscore"
        Me.LbMemberscore.Visible = False
        '
        'Frm_receivecashmoney
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 561)
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_receivecashmoney"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รับเงิน"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Calc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
