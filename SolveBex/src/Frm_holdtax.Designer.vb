Partial Class Frm_holdtax
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_holdtax))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnAutorun = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtApaddr2 = New System.Windows.Forms.TextBox()
        Me.BtnSeekref = New System.Windows.Forms.Button()
        Me.TxtRefdoc = New System.Windows.Forms.TextBox()
        Me.LbRefdoc = New System.Windows.Forms.Label()
        Me.BtnSeekcode = New System.Windows.Forms.Button()
        Me.TxtBranchcodeap = New System.Windows.Forms.TextBox()
        Me.LbBranchap = New System.Windows.Forms.Label()
        Me.LbApno = New System.Windows.Forms.Label()
        Me.TxtApcode = New System.Windows.Forms.TextBox()
        Me.LbTotaltax = New System.Windows.Forms.Label()
        Me.LbApcode = New System.Windows.Forms.Label()
        Me.TxtApno = New System.Windows.Forms.TextBox()
        Me.TxtTotaltax = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtApaddr1 = New System.Windows.Forms.TextBox()
        Me.LbAptaxno = New System.Windows.Forms.Label()
        Me.TxtAptaxno = New System.Windows.Forms.TextBox()
        Me.LbApaddr = New System.Windows.Forms.Label()
        Me.TxtMoney13 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtApname = New System.Windows.Forms.TextBox()
        Me.LbApname = New System.Windows.Forms.Label()
        Me.LbRate13 = New System.Windows.Forms.Label()
        Me.LbTotal13 = New System.Windows.Forms.Label()
        Me.TxtTotal13 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate13 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate12 = New System.Windows.Forms.Label()
        Me.LbTotal12 = New System.Windows.Forms.Label()
        Me.TxtTotal12 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate12 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney12 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate11 = New System.Windows.Forms.Label()
        Me.LbTotal11 = New System.Windows.Forms.Label()
        Me.TxtTotal11 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate11 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney11 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate10 = New System.Windows.Forms.Label()
        Me.LbTotal10 = New System.Windows.Forms.Label()
        Me.TxtTotal10 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate10 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney10 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate9 = New System.Windows.Forms.Label()
        Me.LbTotal9 = New System.Windows.Forms.Label()
        Me.TxtTotal9 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate9 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney9 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate8 = New System.Windows.Forms.Label()
        Me.LbTotal8 = New System.Windows.Forms.Label()
        Me.TxtTotal8 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate8 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney8 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate7 = New System.Windows.Forms.Label()
        Me.LbTotal7 = New System.Windows.Forms.Label()
        Me.TxtTotal7 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate7 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney7 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate6 = New System.Windows.Forms.Label()
        Me.LbTotal6 = New System.Windows.Forms.Label()
        Me.TxtTotal6 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate6 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney6 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate5 = New System.Windows.Forms.Label()
        Me.LbTotal5 = New System.Windows.Forms.Label()
        Me.TxtTotal5 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate5 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney5 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate4 = New System.Windows.Forms.Label()
        Me.LbTotal4 = New System.Windows.Forms.Label()
        Me.TxtTotal4 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate4 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney4 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate3 = New System.Windows.Forms.Label()
        Me.LbTotal3 = New System.Windows.Forms.Label()
        Me.TxtTotal3 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate3 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney3 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate2 = New System.Windows.Forms.Label()
        Me.LbTotal2 = New System.Windows.Forms.Label()
        Me.TxtTotal2 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate2 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney2 = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRate1 = New System.Windows.Forms.Label()
        Me.LbTotal1 = New System.Windows.Forms.Label()
        Me.TxtTotal1 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtRate1 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMoney1 = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.LbTotalmoney = New System.Windows.Forms.Label()
        Me.TxtTotalmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbMoney13 = New System.Windows.Forms.Label()
        Me.TxtDay13 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay13 = New System.Windows.Forms.Label()
        Me.LbMoney12 = New System.Windows.Forms.Label()
        Me.TxtDay12 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay12 = New System.Windows.Forms.Label()
        Me.LbMoney11 = New System.Windows.Forms.Label()
        Me.TxtDay11 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay11 = New System.Windows.Forms.Label()
        Me.LbMoney10 = New System.Windows.Forms.Label()
        Me.TxtDay10 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay10 = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.TxtDes = New System.Windows.Forms.TextBox()
        Me.LbMoney9 = New System.Windows.Forms.Label()
        Me.TxtDay9 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay9 = New System.Windows.Forms.Label()
        Me.LbMoney8 = New System.Windows.Forms.Label()
        Me.TxtDay8 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay8 = New System.Windows.Forms.Label()
        Me.LbMoney7 = New System.Windows.Forms.Label()
        Me.TxtDay7 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay7 = New System.Windows.Forms.Label()
        Me.LbMoney6 = New System.Windows.Forms.Label()
        Me.TxtDay6 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay6 = New System.Windows.Forms.Label()
        Me.LbMoney5 = New System.Windows.Forms.Label()
        Me.TxtDay5 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay5 = New System.Windows.Forms.Label()
        Me.LbMoney4 = New System.Windows.Forms.Label()
        Me.TxtDay4 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay4 = New System.Windows.Forms.Label()
        Me.LbMoney3 = New System.Windows.Forms.Label()
        Me.TxtDay3 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay3 = New System.Windows.Forms.Label()
        Me.LbMoney2 = New System.Windows.Forms.Label()
        Me.TxtDay2 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay2 = New System.Windows.Forms.Label()
        Me.LbMoney1 = New System.Windows.Forms.Label()
        Me.TxtDay1 = New DevExpress.XtraEditors.DateEdit()
        Me.LbDay1 = New System.Windows.Forms.Label()
        Me.ChkTax3 = New System.Windows.Forms.CheckBox()
        Me.ChkTax8 = New System.Windows.Forms.CheckBox()
        Me.ChkTax7 = New System.Windows.Forms.CheckBox()
        Me.ChkTax6 = New System.Windows.Forms.CheckBox()
        Me.ChkTax5 = New System.Windows.Forms.CheckBox()
        Me.ChkTax4 = New System.Windows.Forms.CheckBox()
        Me.ChkTax2 = New System.Windows.Forms.CheckBox()
        Me.ChkTax1 = New System.Windows.Forms.CheckBox()
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.LbDocno = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlFHD = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GridControlSeekholdtax = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSeekholdtax = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Days = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Docno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Apname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totaltax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpSeekAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.BtnCleartext = New System.Windows.Forms.Button()
        Me.LbEndday = New System.Windows.Forms.Label()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.LbBeginday = New System.Windows.Forms.Label()
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit()
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.BtnSeekardeposit = New System.Windows.Forms.Button()
        Me.TxtSeekholdtax = New System.Windows.Forms.TextBox()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtTotaltax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotal1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMoney1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay13.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay12.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay11.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay10.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay9.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay8.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay7.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay6.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay5.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay4.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay3.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay2.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay1.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDay1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlFHD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlSeekholdtax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSeekholdtax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSeekAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripDel, Me.ToolStripSeparator2, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator1, Me.ToolStripExit})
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
        'ToolStripDel
        '
        Me.ToolStripDel.Image = CType(resources.GetObject("ToolStripDel.Image"), System.Drawing.Image)
        Me.ToolStripDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDel.Name = "ToolStripDel"
        Me.ToolStripDel.Size = New System.Drawing.Size(71, 28)
        Me.ToolStripDel.Text = "ลบ (F3)"
        Me.ToolStripDel.ToolTipText = "ลบข้อมูล"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripExit.Text = "ออก (F9)"
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'BtnAutorun
        '
        Me.BtnAutorun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAutorun.ForeColor = System.Drawing.Color.Blue
        Me.BtnAutorun.Location = New System.Drawing.Point(228, 8)
        Me.BtnAutorun.Name = "BtnAutorun"
        Me.BtnAutorun.Size = New System.Drawing.Size(27, 23)
        Me.BtnAutorun.TabIndex = 344
        Me.BtnAutorun.TabStop = False
        Me.BtnAutorun.Text = "R"
        Me.ToolTip.SetToolTip(Me.BtnAutorun, "Autorun")
        Me.BtnAutorun.UseVisualStyleBackColor = True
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
        Me.TabPage1.Controls.Add(Me.TxtApaddr2)
        Me.TabPage1.Controls.Add(Me.BtnSeekref)
        Me.TabPage1.Controls.Add(Me.TxtRefdoc)
        Me.TabPage1.Controls.Add(Me.LbRefdoc)
        Me.TabPage1.Controls.Add(Me.BtnSeekcode)
        Me.TabPage1.Controls.Add(Me.TxtBranchcodeap)
        Me.TabPage1.Controls.Add(Me.LbBranchap)
        Me.TabPage1.Controls.Add(Me.LbApno)
        Me.TabPage1.Controls.Add(Me.TxtApcode)
        Me.TabPage1.Controls.Add(Me.LbTotaltax)
        Me.TabPage1.Controls.Add(Me.LbApcode)
        Me.TabPage1.Controls.Add(Me.TxtApno)
        Me.TabPage1.Controls.Add(Me.TxtTotaltax)
        Me.TabPage1.Controls.Add(Me.TxtApaddr1)
        Me.TabPage1.Controls.Add(Me.LbAptaxno)
        Me.TabPage1.Controls.Add(Me.TxtAptaxno)
        Me.TabPage1.Controls.Add(Me.LbApaddr)
        Me.TabPage1.Controls.Add(Me.TxtMoney13)
        Me.TabPage1.Controls.Add(Me.TxtApname)
        Me.TabPage1.Controls.Add(Me.LbApname)
        Me.TabPage1.Controls.Add(Me.LbRate13)
        Me.TabPage1.Controls.Add(Me.LbTotal13)
        Me.TabPage1.Controls.Add(Me.TxtTotal13)
        Me.TabPage1.Controls.Add(Me.TxtRate13)
        Me.TabPage1.Controls.Add(Me.LbRate12)
        Me.TabPage1.Controls.Add(Me.LbTotal12)
        Me.TabPage1.Controls.Add(Me.TxtTotal12)
        Me.TabPage1.Controls.Add(Me.TxtRate12)
        Me.TabPage1.Controls.Add(Me.TxtMoney12)
        Me.TabPage1.Controls.Add(Me.LbRate11)
        Me.TabPage1.Controls.Add(Me.LbTotal11)
        Me.TabPage1.Controls.Add(Me.TxtTotal11)
        Me.TabPage1.Controls.Add(Me.TxtRate11)
        Me.TabPage1.Controls.Add(Me.TxtMoney11)
        Me.TabPage1.Controls.Add(Me.LbRate10)
        Me.TabPage1.Controls.Add(Me.LbTotal10)
        Me.TabPage1.Controls.Add(Me.TxtTotal10)
        Me.TabPage1.Controls.Add(Me.TxtRate10)
        Me.TabPage1.Controls.Add(Me.TxtMoney10)
        Me.TabPage1.Controls.Add(Me.LbRate9)
        Me.TabPage1.Controls.Add(Me.LbTotal9)
        Me.TabPage1.Controls.Add(Me.TxtTotal9)
        Me.TabPage1.Controls.Add(Me.TxtRate9)
        Me.TabPage1.Controls.Add(Me.TxtMoney9)
        Me.TabPage1.Controls.Add(Me.LbRate8)
        Me.TabPage1.Controls.Add(Me.LbTotal8)
        Me.TabPage1.Controls.Add(Me.TxtTotal8)
        Me.TabPage1.Controls.Add(Me.TxtRate8)
        Me.TabPage1.Controls.Add(Me.TxtMoney8)
        Me.TabPage1.Controls.Add(Me.LbRate7)
        Me.TabPage1.Controls.Add(Me.LbTotal7)
        Me.TabPage1.Controls.Add(Me.TxtTotal7)
        Me.TabPage1.Controls.Add(Me.TxtRate7)
        Me.TabPage1.Controls.Add(Me.TxtMoney7)
        Me.TabPage1.Controls.Add(Me.LbRate6)
        Me.TabPage1.Controls.Add(Me.LbTotal6)
        Me.TabPage1.Controls.Add(Me.TxtTotal6)
        Me.TabPage1.Controls.Add(Me.TxtRate6)
        Me.TabPage1.Controls.Add(Me.TxtMoney6)
        Me.TabPage1.Controls.Add(Me.LbRate5)
        Me.TabPage1.Controls.Add(Me.LbTotal5)
        Me.TabPage1.Controls.Add(Me.TxtTotal5)
        Me.TabPage1.Controls.Add(Me.TxtRate5)
        Me.TabPage1.Controls.Add(Me.TxtMoney5)
        Me.TabPage1.Controls.Add(Me.LbRate4)
        Me.TabPage1.Controls.Add(Me.LbTotal4)
        Me.TabPage1.Controls.Add(Me.TxtTotal4)
        Me.TabPage1.Controls.Add(Me.TxtRate4)
        Me.TabPage1.Controls.Add(Me.TxtMoney4)
        Me.TabPage1.Controls.Add(Me.LbRate3)
        Me.TabPage1.Controls.Add(Me.LbTotal3)
        Me.TabPage1.Controls.Add(Me.TxtTotal3)
        Me.TabPage1.Controls.Add(Me.TxtRate3)
        Me.TabPage1.Controls.Add(Me.TxtMoney3)
        Me.TabPage1.Controls.Add(Me.LbRate2)
        Me.TabPage1.Controls.Add(Me.LbTotal2)
        Me.TabPage1.Controls.Add(Me.TxtTotal2)
        Me.TabPage1.Controls.Add(Me.TxtRate2)
        Me.TabPage1.Controls.Add(Me.TxtMoney2)
        Me.TabPage1.Controls.Add(Me.LbRate1)
        Me.TabPage1.Controls.Add(Me.LbTotal1)
        Me.TabPage1.Controls.Add(Me.TxtTotal1)
        Me.TabPage1.Controls.Add(Me.TxtRate1)
        Me.TabPage1.Controls.Add(Me.TxtMoney1)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.LbTotalmoney)
        Me.TabPage1.Controls.Add(Me.TxtTotalmoney)
        Me.TabPage1.Controls.Add(Me.LbMoney13)
        Me.TabPage1.Controls.Add(Me.TxtDay13)
        Me.TabPage1.Controls.Add(Me.LbDay13)
        Me.TabPage1.Controls.Add(Me.LbMoney12)
        Me.TabPage1.Controls.Add(Me.TxtDay12)
        Me.TabPage1.Controls.Add(Me.LbDay12)
        Me.TabPage1.Controls.Add(Me.LbMoney11)
        Me.TabPage1.Controls.Add(Me.TxtDay11)
        Me.TabPage1.Controls.Add(Me.LbDay11)
        Me.TabPage1.Controls.Add(Me.LbMoney10)
        Me.TabPage1.Controls.Add(Me.TxtDay10)
        Me.TabPage1.Controls.Add(Me.LbDay10)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.TxtDes)
        Me.TabPage1.Controls.Add(Me.LbMoney9)
        Me.TabPage1.Controls.Add(Me.TxtDay9)
        Me.TabPage1.Controls.Add(Me.LbDay9)
        Me.TabPage1.Controls.Add(Me.LbMoney8)
        Me.TabPage1.Controls.Add(Me.TxtDay8)
        Me.TabPage1.Controls.Add(Me.LbDay8)
        Me.TabPage1.Controls.Add(Me.LbMoney7)
        Me.TabPage1.Controls.Add(Me.TxtDay7)
        Me.TabPage1.Controls.Add(Me.LbDay7)
        Me.TabPage1.Controls.Add(Me.LbMoney6)
        Me.TabPage1.Controls.Add(Me.TxtDay6)
        Me.TabPage1.Controls.Add(Me.LbDay6)
        Me.TabPage1.Controls.Add(Me.LbMoney5)
        Me.TabPage1.Controls.Add(Me.TxtDay5)
        Me.TabPage1.Controls.Add(Me.LbDay5)
        Me.TabPage1.Controls.Add(Me.LbMoney4)
        Me.TabPage1.Controls.Add(Me.TxtDay4)
        Me.TabPage1.Controls.Add(Me.LbDay4)
        Me.TabPage1.Controls.Add(Me.LbMoney3)
        Me.TabPage1.Controls.Add(Me.TxtDay3)
        Me.TabPage1.Controls.Add(Me.LbDay3)
        Me.TabPage1.Controls.Add(Me.LbMoney2)
        Me.TabPage1.Controls.Add(Me.TxtDay2)
        Me.TabPage1.Controls.Add(Me.LbDay2)
        Me.TabPage1.Controls.Add(Me.LbMoney1)
        Me.TabPage1.Controls.Add(Me.TxtDay1)
        Me.TabPage1.Controls.Add(Me.LbDay1)
        Me.TabPage1.Controls.Add(Me.ChkTax3)
        Me.TabPage1.Controls.Add(Me.ChkTax8)
        Me.TabPage1.Controls.Add(Me.ChkTax7)
        Me.TabPage1.Controls.Add(Me.ChkTax6)
        Me.TabPage1.Controls.Add(Me.ChkTax5)
        Me.TabPage1.Controls.Add(Me.ChkTax4)
        Me.TabPage1.Controls.Add(Me.ChkTax2)
        Me.TabPage1.Controls.Add(Me.ChkTax1)
        Me.TabPage1.Controls.Add(Me.BtnAutorun)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลภาษีหัก ณ ที่จ่าย"
        '
        'TxtApaddr2
        '
        Me.TxtApaddr2.Location = New System.Drawing.Point(78, 113)
        Me.TxtApaddr2.MaxLength = 250
        Me.TxtApaddr2.Name = "TxtApaddr2"
        Me.TxtApaddr2.Size = New System.Drawing.Size(442, 20)
        Me.TxtApaddr2.TabIndex = 482
        '
        'BtnSeekref
        '
        Me.BtnSeekref.Image = CType(resources.GetObject("BtnSeekref.Image"), System.Drawing.Image)
        Me.BtnSeekref.Location = New System.Drawing.Point(816, 8)
        Me.BtnSeekref.Name = "BtnSeekref"
        Me.BtnSeekref.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekref.TabIndex = 481
        Me.BtnSeekref.TabStop = False
        Me.BtnSeekref.UseVisualStyleBackColor = True
        '
        'TxtRefdoc
        '
        Me.TxtRefdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRefdoc.Location = New System.Drawing.Point(678, 10)
        Me.TxtRefdoc.MaxLength = 15
        Me.TxtRefdoc.Name = "TxtRefdoc"
        Me.TxtRefdoc.Size = New System.Drawing.Size(132, 20)
        Me.TxtRefdoc.TabIndex = 479
        '
        'LbRefdoc
        '
        Me.LbRefdoc.AutoSize = True
        Me.LbRefdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefdoc.Location = New System.Drawing.Point(563, 13)
        Me.LbRefdoc.Name = "LbRefdoc"
        Me.LbRefdoc.Size = New System.Drawing.Size(87, 13)
        Me.LbRefdoc.TabIndex = 480
        Me.LbRefdoc.Text = "อ้างถึงใบรับสินค้า"
        '
        'BtnSeekcode
        '
        Me.BtnSeekcode.Image = CType(resources.GetObject("BtnSeekcode.Image"), System.Drawing.Image)
        Me.BtnSeekcode.Location = New System.Drawing.Point(261, 8)
        Me.BtnSeekcode.Name = "BtnSeekcode"
        Me.BtnSeekcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekcode.TabIndex = 477
        Me.BtnSeekcode.TabStop = False
        Me.BtnSeekcode.UseVisualStyleBackColor = True
        '
        'TxtBranchcodeap
        '
        Me.TxtBranchcodeap.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBranchcodeap.Location = New System.Drawing.Point(884, 62)
        Me.TxtBranchcodeap.MaxLength = 15
        Me.TxtBranchcodeap.Name = "TxtBranchcodeap"
        Me.TxtBranchcodeap.Size = New System.Drawing.Size(84, 20)
        Me.TxtBranchcodeap.TabIndex = 6
        '
        'LbBranchap
        '
        Me.LbBranchap.AutoSize = True
        Me.LbBranchap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBranchap.Location = New System.Drawing.Point(816, 65)
        Me.LbBranchap.Name = "LbBranchap"
        Me.LbBranchap.Size = New System.Drawing.Size(48, 13)
        Me.LbBranchap.TabIndex = 476
        Me.LbBranchap.Text = "รหัสสาขา"
        '
        'LbApno
        '
        Me.LbApno.AutoSize = True
        Me.LbApno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApno.Location = New System.Drawing.Point(563, 39)
        Me.LbApno.Name = "LbApno"
        Me.LbApno.Size = New System.Drawing.Size(111, 13)
        Me.LbApno.TabIndex = 345
        Me.LbApno.Text = "เลขประจำตัวประชาชน"
        '
        'TxtApcode
        '
        Me.TxtApcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtApcode.Location = New System.Drawing.Point(78, 36)
        Me.TxtApcode.MaxLength = 15
        Me.TxtApcode.Name = "TxtApcode"
        Me.TxtApcode.Size = New System.Drawing.Size(143, 20)
        Me.TxtApcode.TabIndex = 1
        '
        'LbTotaltax
        '
        Me.LbTotaltax.AutoSize = True
        Me.LbTotaltax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaltax.Location = New System.Drawing.Point(734, 479)
        Me.LbTotaltax.Name = "LbTotaltax"
        Me.LbTotaltax.Size = New System.Drawing.Size(97, 13)
        Me.LbTotaltax.TabIndex = 472
        Me.LbTotaltax.Text = "รวมเงินภาษีทั้งหมด"
        '
        'LbApcode
        '
        Me.LbApcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcode.Location = New System.Drawing.Point(1, 39)
        Me.LbApcode.Name = "LbApcode"
        Me.LbApcode.Size = New System.Drawing.Size(71, 13)
        Me.LbApcode.TabIndex = 359
        Me.LbApcode.Text = "รหัสผู้จำหน่าย"
        Me.LbApcode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtApno
        '
        Me.TxtApno.Location = New System.Drawing.Point(678, 36)
        Me.TxtApno.MaxLength = 20
        Me.TxtApno.Name = "TxtApno"
        Me.TxtApno.Size = New System.Drawing.Size(290, 20)
        Me.TxtApno.TabIndex = 4
        '
        'TxtTotaltax
        '
        Me.TxtTotaltax.Location = New System.Drawing.Point(837, 477)
        Me.TxtTotaltax.Name = "TxtTotaltax"
        Me.TxtTotaltax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaltax.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotaltax.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaltax.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltax.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaltax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltax.Properties.Mask.EditMask = "n2"
        Me.TxtTotaltax.Properties.NullText = "0.00"
        Me.TxtTotaltax.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotaltax.TabIndex = 67
        '
        'TxtApaddr1
        '
        Me.TxtApaddr1.Location = New System.Drawing.Point(78, 87)
        Me.TxtApaddr1.MaxLength = 250
        Me.TxtApaddr1.Name = "TxtApaddr1"
        Me.TxtApaddr1.Size = New System.Drawing.Size(442, 20)
        Me.TxtApaddr1.TabIndex = 3
        '
        'LbAptaxno
        '
        Me.LbAptaxno.AutoSize = True
        Me.LbAptaxno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAptaxno.Location = New System.Drawing.Point(563, 65)
        Me.LbAptaxno.Name = "LbAptaxno"
        Me.LbAptaxno.Size = New System.Drawing.Size(111, 13)
        Me.LbAptaxno.TabIndex = 335
        Me.LbAptaxno.Text = "เลขประจำตัวผู้เสียภาษี"
        '
        'TxtAptaxno
        '
        Me.TxtAptaxno.Location = New System.Drawing.Point(678, 62)
        Me.TxtAptaxno.MaxLength = 20
        Me.TxtAptaxno.Name = "TxtAptaxno"
        Me.TxtAptaxno.Size = New System.Drawing.Size(132, 20)
        Me.TxtAptaxno.TabIndex = 5
        '
        'LbApaddr
        '
        Me.LbApaddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApaddr.Location = New System.Drawing.Point(12, 90)
        Me.LbApaddr.Name = "LbApaddr"
        Me.LbApaddr.Size = New System.Drawing.Size(60, 13)
        Me.LbApaddr.TabIndex = 333
        Me.LbApaddr.Text = "ที่อยู่"
        Me.LbApaddr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtMoney13
        '
        Me.TxtMoney13.Location = New System.Drawing.Point(550, 452)
        Me.TxtMoney13.Name = "TxtMoney13"
        Me.TxtMoney13.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney13.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney13.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney13.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney13.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney13.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney13.Properties.Mask.EditMask = "n2"
        Me.TxtMoney13.Properties.NullText = "0.00"
        Me.TxtMoney13.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney13.TabIndex = 62
        '
        'TxtApname
        '
        Me.TxtApname.Location = New System.Drawing.Point(78, 62)
        Me.TxtApname.MaxLength = 80
        Me.TxtApname.Name = "TxtApname"
        Me.TxtApname.Size = New System.Drawing.Size(442, 20)
        Me.TxtApname.TabIndex = 2
        '
        'LbApname
        '
        Me.LbApname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApname.Location = New System.Drawing.Point(9, 65)
        Me.LbApname.Name = "LbApname"
        Me.LbApname.Size = New System.Drawing.Size(63, 13)
        Me.LbApname.TabIndex = 331
        Me.LbApname.Text = "ชื่อ"
        Me.LbApname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbRate13
        '
        Me.LbRate13.AutoSize = True
        Me.LbRate13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate13.Location = New System.Drawing.Point(661, 455)
        Me.LbRate13.Name = "LbRate13"
        Me.LbRate13.Size = New System.Drawing.Size(38, 13)
        Me.LbRate13.TabIndex = 470
        Me.LbRate13.Text = "ภาษี %"
        '
        'LbTotal13
        '
        Me.LbTotal13.AutoSize = True
        Me.LbTotal13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal13.Location = New System.Drawing.Point(782, 455)
        Me.LbTotal13.Name = "LbTotal13"
        Me.LbTotal13.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal13.TabIndex = 469
        Me.LbTotal13.Text = "รวมภาษี "
        '
        'TxtTotal13
        '
        Me.TxtTotal13.Location = New System.Drawing.Point(837, 452)
        Me.TxtTotal13.Name = "TxtTotal13"
        Me.TxtTotal13.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal13.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal13.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal13.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal13.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal13.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal13.Properties.Mask.EditMask = "n2"
        Me.TxtTotal13.Properties.NullText = "0.00"
        Me.TxtTotal13.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal13.TabIndex = 64
        '
        'TxtRate13
        '
        Me.TxtRate13.Location = New System.Drawing.Point(702, 452)
        Me.TxtRate13.Name = "TxtRate13"
        Me.TxtRate13.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate13.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate13.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate13.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate13.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate13.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate13.Properties.Mask.EditMask = "n2"
        Me.TxtRate13.Properties.NullText = "0.00"
        Me.TxtRate13.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate13.TabIndex = 63
        '
        'LbRate12
        '
        Me.LbRate12.AutoSize = True
        Me.LbRate12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate12.Location = New System.Drawing.Point(661, 429)
        Me.LbRate12.Name = "LbRate12"
        Me.LbRate12.Size = New System.Drawing.Size(38, 13)
        Me.LbRate12.TabIndex = 468
        Me.LbRate12.Text = "ภาษี %"
        '
        'LbTotal12
        '
        Me.LbTotal12.AutoSize = True
        Me.LbTotal12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal12.Location = New System.Drawing.Point(782, 429)
        Me.LbTotal12.Name = "LbTotal12"
        Me.LbTotal12.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal12.TabIndex = 467
        Me.LbTotal12.Text = "รวมภาษี "
        '
        'TxtTotal12
        '
        Me.TxtTotal12.Location = New System.Drawing.Point(837, 426)
        Me.TxtTotal12.Name = "TxtTotal12"
        Me.TxtTotal12.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal12.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal12.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal12.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal12.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal12.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal12.Properties.Mask.EditMask = "n2"
        Me.TxtTotal12.Properties.NullText = "0.00"
        Me.TxtTotal12.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal12.TabIndex = 59
        '
        'TxtRate12
        '
        Me.TxtRate12.Location = New System.Drawing.Point(702, 426)
        Me.TxtRate12.Name = "TxtRate12"
        Me.TxtRate12.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate12.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate12.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate12.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate12.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate12.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate12.Properties.Mask.EditMask = "n2"
        Me.TxtRate12.Properties.NullText = "0.00"
        Me.TxtRate12.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate12.TabIndex = 58
        '
        'TxtMoney12
        '
        Me.TxtMoney12.Location = New System.Drawing.Point(550, 426)
        Me.TxtMoney12.Name = "TxtMoney12"
        Me.TxtMoney12.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney12.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney12.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney12.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney12.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney12.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney12.Properties.Mask.EditMask = "n2"
        Me.TxtMoney12.Properties.NullText = "0.00"
        Me.TxtMoney12.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney12.TabIndex = 57
        '
        'LbRate11
        '
        Me.LbRate11.AutoSize = True
        Me.LbRate11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate11.Location = New System.Drawing.Point(661, 403)
        Me.LbRate11.Name = "LbRate11"
        Me.LbRate11.Size = New System.Drawing.Size(38, 13)
        Me.LbRate11.TabIndex = 466
        Me.LbRate11.Text = "ภาษี %"
        '
        'LbTotal11
        '
        Me.LbTotal11.AutoSize = True
        Me.LbTotal11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal11.Location = New System.Drawing.Point(782, 403)
        Me.LbTotal11.Name = "LbTotal11"
        Me.LbTotal11.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal11.TabIndex = 465
        Me.LbTotal11.Text = "รวมภาษี "
        '
        'TxtTotal11
        '
        Me.TxtTotal11.Location = New System.Drawing.Point(837, 400)
        Me.TxtTotal11.Name = "TxtTotal11"
        Me.TxtTotal11.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal11.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal11.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal11.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal11.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal11.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal11.Properties.Mask.EditMask = "n2"
        Me.TxtTotal11.Properties.NullText = "0.00"
        Me.TxtTotal11.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal11.TabIndex = 55
        '
        'TxtRate11
        '
        Me.TxtRate11.Location = New System.Drawing.Point(702, 400)
        Me.TxtRate11.Name = "TxtRate11"
        Me.TxtRate11.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate11.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate11.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate11.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate11.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate11.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate11.Properties.Mask.EditMask = "n2"
        Me.TxtRate11.Properties.NullText = "0.00"
        Me.TxtRate11.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate11.TabIndex = 54
        '
        'TxtMoney11
        '
        Me.TxtMoney11.Location = New System.Drawing.Point(550, 400)
        Me.TxtMoney11.Name = "TxtMoney11"
        Me.TxtMoney11.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney11.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney11.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney11.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney11.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney11.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney11.Properties.Mask.EditMask = "n2"
        Me.TxtMoney11.Properties.NullText = "0.00"
        Me.TxtMoney11.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney11.TabIndex = 53
        '
        'LbRate10
        '
        Me.LbRate10.AutoSize = True
        Me.LbRate10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate10.Location = New System.Drawing.Point(661, 377)
        Me.LbRate10.Name = "LbRate10"
        Me.LbRate10.Size = New System.Drawing.Size(38, 13)
        Me.LbRate10.TabIndex = 464
        Me.LbRate10.Text = "ภาษี %"
        '
        'LbTotal10
        '
        Me.LbTotal10.AutoSize = True
        Me.LbTotal10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal10.Location = New System.Drawing.Point(782, 377)
        Me.LbTotal10.Name = "LbTotal10"
        Me.LbTotal10.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal10.TabIndex = 463
        Me.LbTotal10.Text = "รวมภาษี "
        '
        'TxtTotal10
        '
        Me.TxtTotal10.Location = New System.Drawing.Point(837, 374)
        Me.TxtTotal10.Name = "TxtTotal10"
        Me.TxtTotal10.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal10.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal10.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal10.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal10.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal10.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal10.Properties.Mask.EditMask = "n2"
        Me.TxtTotal10.Properties.NullText = "0.00"
        Me.TxtTotal10.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal10.TabIndex = 51
        '
        'TxtRate10
        '
        Me.TxtRate10.Location = New System.Drawing.Point(702, 374)
        Me.TxtRate10.Name = "TxtRate10"
        Me.TxtRate10.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate10.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate10.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate10.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate10.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate10.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate10.Properties.Mask.EditMask = "n2"
        Me.TxtRate10.Properties.NullText = "0.00"
        Me.TxtRate10.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate10.TabIndex = 50
        '
        'TxtMoney10
        '
        Me.TxtMoney10.Location = New System.Drawing.Point(550, 374)
        Me.TxtMoney10.Name = "TxtMoney10"
        Me.TxtMoney10.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney10.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney10.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney10.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney10.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney10.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney10.Properties.Mask.EditMask = "n2"
        Me.TxtMoney10.Properties.NullText = "0.00"
        Me.TxtMoney10.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney10.TabIndex = 49
        '
        'LbRate9
        '
        Me.LbRate9.AutoSize = True
        Me.LbRate9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate9.Location = New System.Drawing.Point(661, 351)
        Me.LbRate9.Name = "LbRate9"
        Me.LbRate9.Size = New System.Drawing.Size(38, 13)
        Me.LbRate9.TabIndex = 462
        Me.LbRate9.Text = "ภาษี %"
        '
        'LbTotal9
        '
        Me.LbTotal9.AutoSize = True
        Me.LbTotal9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal9.Location = New System.Drawing.Point(782, 351)
        Me.LbTotal9.Name = "LbTotal9"
        Me.LbTotal9.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal9.TabIndex = 461
        Me.LbTotal9.Text = "รวมภาษี "
        '
        'TxtTotal9
        '
        Me.TxtTotal9.Location = New System.Drawing.Point(837, 348)
        Me.TxtTotal9.Name = "TxtTotal9"
        Me.TxtTotal9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal9.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal9.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal9.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal9.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal9.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal9.Properties.Mask.EditMask = "n2"
        Me.TxtTotal9.Properties.NullText = "0.00"
        Me.TxtTotal9.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal9.TabIndex = 47
        '
        'TxtRate9
        '
        Me.TxtRate9.Location = New System.Drawing.Point(702, 348)
        Me.TxtRate9.Name = "TxtRate9"
        Me.TxtRate9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate9.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate9.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate9.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate9.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate9.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate9.Properties.Mask.EditMask = "n2"
        Me.TxtRate9.Properties.NullText = "0.00"
        Me.TxtRate9.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate9.TabIndex = 46
        '
        'TxtMoney9
        '
        Me.TxtMoney9.Location = New System.Drawing.Point(550, 348)
        Me.TxtMoney9.Name = "TxtMoney9"
        Me.TxtMoney9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney9.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney9.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney9.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney9.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney9.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney9.Properties.Mask.EditMask = "n2"
        Me.TxtMoney9.Properties.NullText = "0.00"
        Me.TxtMoney9.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney9.TabIndex = 45
        '
        'LbRate8
        '
        Me.LbRate8.AutoSize = True
        Me.LbRate8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate8.Location = New System.Drawing.Point(661, 325)
        Me.LbRate8.Name = "LbRate8"
        Me.LbRate8.Size = New System.Drawing.Size(38, 13)
        Me.LbRate8.TabIndex = 460
        Me.LbRate8.Text = "ภาษี %"
        '
        'LbTotal8
        '
        Me.LbTotal8.AutoSize = True
        Me.LbTotal8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal8.Location = New System.Drawing.Point(782, 325)
        Me.LbTotal8.Name = "LbTotal8"
        Me.LbTotal8.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal8.TabIndex = 459
        Me.LbTotal8.Text = "รวมภาษี "
        '
        'TxtTotal8
        '
        Me.TxtTotal8.Location = New System.Drawing.Point(837, 322)
        Me.TxtTotal8.Name = "TxtTotal8"
        Me.TxtTotal8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal8.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal8.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal8.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal8.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal8.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal8.Properties.Mask.EditMask = "n2"
        Me.TxtTotal8.Properties.NullText = "0.00"
        Me.TxtTotal8.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal8.TabIndex = 42
        '
        'TxtRate8
        '
        Me.TxtRate8.Location = New System.Drawing.Point(702, 322)
        Me.TxtRate8.Name = "TxtRate8"
        Me.TxtRate8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate8.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate8.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate8.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate8.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate8.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate8.Properties.Mask.EditMask = "n2"
        Me.TxtRate8.Properties.NullText = "0.00"
        Me.TxtRate8.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate8.TabIndex = 41
        '
        'TxtMoney8
        '
        Me.TxtMoney8.Location = New System.Drawing.Point(550, 322)
        Me.TxtMoney8.Name = "TxtMoney8"
        Me.TxtMoney8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney8.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney8.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney8.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney8.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney8.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney8.Properties.Mask.EditMask = "n2"
        Me.TxtMoney8.Properties.NullText = "0.00"
        Me.TxtMoney8.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney8.TabIndex = 40
        '
        'LbRate7
        '
        Me.LbRate7.AutoSize = True
        Me.LbRate7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate7.Location = New System.Drawing.Point(661, 299)
        Me.LbRate7.Name = "LbRate7"
        Me.LbRate7.Size = New System.Drawing.Size(38, 13)
        Me.LbRate7.TabIndex = 458
        Me.LbRate7.Text = "ภาษี %"
        '
        'LbTotal7
        '
        Me.LbTotal7.AutoSize = True
        Me.LbTotal7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal7.Location = New System.Drawing.Point(782, 299)
        Me.LbTotal7.Name = "LbTotal7"
        Me.LbTotal7.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal7.TabIndex = 457
        Me.LbTotal7.Text = "รวมภาษี "
        '
        'TxtTotal7
        '
        Me.TxtTotal7.Location = New System.Drawing.Point(837, 296)
        Me.TxtTotal7.Name = "TxtTotal7"
        Me.TxtTotal7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal7.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal7.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal7.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal7.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal7.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal7.Properties.Mask.EditMask = "n2"
        Me.TxtTotal7.Properties.NullText = "0.00"
        Me.TxtTotal7.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal7.TabIndex = 38
        '
        'TxtRate7
        '
        Me.TxtRate7.Location = New System.Drawing.Point(702, 296)
        Me.TxtRate7.Name = "TxtRate7"
        Me.TxtRate7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate7.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate7.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate7.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate7.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate7.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate7.Properties.Mask.EditMask = "n2"
        Me.TxtRate7.Properties.NullText = "0.00"
        Me.TxtRate7.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate7.TabIndex = 37
        '
        'TxtMoney7
        '
        Me.TxtMoney7.Location = New System.Drawing.Point(550, 296)
        Me.TxtMoney7.Name = "TxtMoney7"
        Me.TxtMoney7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney7.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney7.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney7.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney7.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney7.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney7.Properties.Mask.EditMask = "n2"
        Me.TxtMoney7.Properties.NullText = "0.00"
        Me.TxtMoney7.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney7.TabIndex = 36
        '
        'LbRate6
        '
        Me.LbRate6.AutoSize = True
        Me.LbRate6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate6.Location = New System.Drawing.Point(661, 273)
        Me.LbRate6.Name = "LbRate6"
        Me.LbRate6.Size = New System.Drawing.Size(38, 13)
        Me.LbRate6.TabIndex = 456
        Me.LbRate6.Text = "ภาษี %"
        '
        'LbTotal6
        '
        Me.LbTotal6.AutoSize = True
        Me.LbTotal6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal6.Location = New System.Drawing.Point(782, 273)
        Me.LbTotal6.Name = "LbTotal6"
        Me.LbTotal6.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal6.TabIndex = 455
        Me.LbTotal6.Text = "รวมภาษี "
        '
        'TxtTotal6
        '
        Me.TxtTotal6.Location = New System.Drawing.Point(837, 270)
        Me.TxtTotal6.Name = "TxtTotal6"
        Me.TxtTotal6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal6.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal6.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal6.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal6.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal6.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal6.Properties.Mask.EditMask = "n2"
        Me.TxtTotal6.Properties.NullText = "0.00"
        Me.TxtTotal6.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal6.TabIndex = 34
        '
        'TxtRate6
        '
        Me.TxtRate6.Location = New System.Drawing.Point(702, 270)
        Me.TxtRate6.Name = "TxtRate6"
        Me.TxtRate6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate6.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate6.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate6.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate6.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate6.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate6.Properties.Mask.EditMask = "n2"
        Me.TxtRate6.Properties.NullText = "0.00"
        Me.TxtRate6.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate6.TabIndex = 33
        '
        'TxtMoney6
        '
        Me.TxtMoney6.Location = New System.Drawing.Point(550, 270)
        Me.TxtMoney6.Name = "TxtMoney6"
        Me.TxtMoney6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney6.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney6.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney6.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney6.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney6.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney6.Properties.Mask.EditMask = "n2"
        Me.TxtMoney6.Properties.NullText = "0.00"
        Me.TxtMoney6.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney6.TabIndex = 32
        '
        'LbRate5
        '
        Me.LbRate5.AutoSize = True
        Me.LbRate5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate5.Location = New System.Drawing.Point(661, 247)
        Me.LbRate5.Name = "LbRate5"
        Me.LbRate5.Size = New System.Drawing.Size(38, 13)
        Me.LbRate5.TabIndex = 454
        Me.LbRate5.Text = "ภาษี %"
        '
        'LbTotal5
        '
        Me.LbTotal5.AutoSize = True
        Me.LbTotal5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal5.Location = New System.Drawing.Point(782, 247)
        Me.LbTotal5.Name = "LbTotal5"
        Me.LbTotal5.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal5.TabIndex = 453
        Me.LbTotal5.Text = "รวมภาษี "
        '
        'TxtTotal5
        '
        Me.TxtTotal5.Location = New System.Drawing.Point(837, 244)
        Me.TxtTotal5.Name = "TxtTotal5"
        Me.TxtTotal5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal5.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal5.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal5.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal5.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal5.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal5.Properties.Mask.EditMask = "n2"
        Me.TxtTotal5.Properties.NullText = "0.00"
        Me.TxtTotal5.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal5.TabIndex = 30
        '
        'TxtRate5
        '
        Me.TxtRate5.Location = New System.Drawing.Point(702, 244)
        Me.TxtRate5.Name = "TxtRate5"
        Me.TxtRate5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate5.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate5.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate5.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate5.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate5.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate5.Properties.Mask.EditMask = "n2"
        Me.TxtRate5.Properties.NullText = "0.00"
        Me.TxtRate5.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate5.TabIndex = 29
        '
        'TxtMoney5
        '
        Me.TxtMoney5.Location = New System.Drawing.Point(550, 244)
        Me.TxtMoney5.Name = "TxtMoney5"
        Me.TxtMoney5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney5.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney5.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney5.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney5.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney5.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney5.Properties.Mask.EditMask = "n2"
        Me.TxtMoney5.Properties.NullText = "0.00"
        Me.TxtMoney5.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney5.TabIndex = 28
        '
        'LbRate4
        '
        Me.LbRate4.AutoSize = True
        Me.LbRate4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate4.Location = New System.Drawing.Point(661, 221)
        Me.LbRate4.Name = "LbRate4"
        Me.LbRate4.Size = New System.Drawing.Size(38, 13)
        Me.LbRate4.TabIndex = 452
        Me.LbRate4.Text = "ภาษี %"
        '
        'LbTotal4
        '
        Me.LbTotal4.AutoSize = True
        Me.LbTotal4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal4.Location = New System.Drawing.Point(782, 221)
        Me.LbTotal4.Name = "LbTotal4"
        Me.LbTotal4.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal4.TabIndex = 451
        Me.LbTotal4.Text = "รวมภาษี "
        '
        'TxtTotal4
        '
        Me.TxtTotal4.Location = New System.Drawing.Point(837, 218)
        Me.TxtTotal4.Name = "TxtTotal4"
        Me.TxtTotal4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal4.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal4.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal4.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal4.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal4.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal4.Properties.Mask.EditMask = "n2"
        Me.TxtTotal4.Properties.NullText = "0.00"
        Me.TxtTotal4.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal4.TabIndex = 26
        '
        'TxtRate4
        '
        Me.TxtRate4.Location = New System.Drawing.Point(702, 218)
        Me.TxtRate4.Name = "TxtRate4"
        Me.TxtRate4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate4.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate4.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate4.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate4.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate4.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate4.Properties.Mask.EditMask = "n2"
        Me.TxtRate4.Properties.NullText = "0.00"
        Me.TxtRate4.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate4.TabIndex = 25
        '
        'TxtMoney4
        '
        Me.TxtMoney4.Location = New System.Drawing.Point(550, 218)
        Me.TxtMoney4.Name = "TxtMoney4"
        Me.TxtMoney4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney4.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney4.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney4.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney4.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney4.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney4.Properties.Mask.EditMask = "n2"
        Me.TxtMoney4.Properties.NullText = "0.00"
        Me.TxtMoney4.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney4.TabIndex = 24
        '
        'LbRate3
        '
        Me.LbRate3.AutoSize = True
        Me.LbRate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate3.Location = New System.Drawing.Point(661, 195)
        Me.LbRate3.Name = "LbRate3"
        Me.LbRate3.Size = New System.Drawing.Size(38, 13)
        Me.LbRate3.TabIndex = 450
        Me.LbRate3.Text = "ภาษี %"
        '
        'LbTotal3
        '
        Me.LbTotal3.AutoSize = True
        Me.LbTotal3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal3.Location = New System.Drawing.Point(782, 195)
        Me.LbTotal3.Name = "LbTotal3"
        Me.LbTotal3.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal3.TabIndex = 449
        Me.LbTotal3.Text = "รวมภาษี "
        '
        'TxtTotal3
        '
        Me.TxtTotal3.Location = New System.Drawing.Point(837, 192)
        Me.TxtTotal3.Name = "TxtTotal3"
        Me.TxtTotal3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal3.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal3.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal3.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal3.Properties.Mask.EditMask = "n2"
        Me.TxtTotal3.Properties.NullText = "0.00"
        Me.TxtTotal3.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal3.TabIndex = 22
        '
        'TxtRate3
        '
        Me.TxtRate3.Location = New System.Drawing.Point(702, 192)
        Me.TxtRate3.Name = "TxtRate3"
        Me.TxtRate3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate3.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate3.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate3.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate3.Properties.Mask.EditMask = "n2"
        Me.TxtRate3.Properties.NullText = "0.00"
        Me.TxtRate3.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate3.TabIndex = 21
        '
        'TxtMoney3
        '
        Me.TxtMoney3.Location = New System.Drawing.Point(550, 192)
        Me.TxtMoney3.Name = "TxtMoney3"
        Me.TxtMoney3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney3.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney3.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney3.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney3.Properties.Mask.EditMask = "n2"
        Me.TxtMoney3.Properties.NullText = "0.00"
        Me.TxtMoney3.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney3.TabIndex = 20
        '
        'LbRate2
        '
        Me.LbRate2.AutoSize = True
        Me.LbRate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate2.Location = New System.Drawing.Point(661, 169)
        Me.LbRate2.Name = "LbRate2"
        Me.LbRate2.Size = New System.Drawing.Size(38, 13)
        Me.LbRate2.TabIndex = 448
        Me.LbRate2.Text = "ภาษี %"
        '
        'LbTotal2
        '
        Me.LbTotal2.AutoSize = True
        Me.LbTotal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal2.Location = New System.Drawing.Point(782, 169)
        Me.LbTotal2.Name = "LbTotal2"
        Me.LbTotal2.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal2.TabIndex = 447
        Me.LbTotal2.Text = "รวมภาษี "
        '
        'TxtTotal2
        '
        Me.TxtTotal2.Location = New System.Drawing.Point(837, 166)
        Me.TxtTotal2.Name = "TxtTotal2"
        Me.TxtTotal2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal2.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal2.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal2.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal2.Properties.Mask.EditMask = "n2"
        Me.TxtTotal2.Properties.NullText = "0.00"
        Me.TxtTotal2.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal2.TabIndex = 18
        '
        'TxtRate2
        '
        Me.TxtRate2.Location = New System.Drawing.Point(702, 166)
        Me.TxtRate2.Name = "TxtRate2"
        Me.TxtRate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate2.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate2.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate2.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate2.Properties.Mask.EditMask = "n2"
        Me.TxtRate2.Properties.NullText = "0.00"
        Me.TxtRate2.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate2.TabIndex = 17
        '
        'TxtMoney2
        '
        Me.TxtMoney2.Location = New System.Drawing.Point(550, 166)
        Me.TxtMoney2.Name = "TxtMoney2"
        Me.TxtMoney2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney2.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney2.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney2.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney2.Properties.Mask.EditMask = "n2"
        Me.TxtMoney2.Properties.NullText = "0.00"
        Me.TxtMoney2.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney2.TabIndex = 16
        '
        'LbRate1
        '
        Me.LbRate1.AutoSize = True
        Me.LbRate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRate1.Location = New System.Drawing.Point(661, 143)
        Me.LbRate1.Name = "LbRate1"
        Me.LbRate1.Size = New System.Drawing.Size(38, 13)
        Me.LbRate1.TabIndex = 446
        Me.LbRate1.Text = "ภาษี %"
        '
        'LbTotal1
        '
        Me.LbTotal1.AutoSize = True
        Me.LbTotal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotal1.Location = New System.Drawing.Point(782, 143)
        Me.LbTotal1.Name = "LbTotal1"
        Me.LbTotal1.Size = New System.Drawing.Size(49, 13)
        Me.LbTotal1.TabIndex = 445
        Me.LbTotal1.Text = "รวมภาษี "
        '
        'TxtTotal1
        '
        Me.TxtTotal1.Location = New System.Drawing.Point(837, 140)
        Me.TxtTotal1.Name = "TxtTotal1"
        Me.TxtTotal1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotal1.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotal1.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotal1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal1.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotal1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotal1.Properties.Mask.EditMask = "n2"
        Me.TxtTotal1.Properties.NullText = "0.00"
        Me.TxtTotal1.Size = New System.Drawing.Size(131, 20)
        Me.TxtTotal1.TabIndex = 14
        '
        'TxtRate1
        '
        Me.TxtRate1.Location = New System.Drawing.Point(702, 140)
        Me.TxtRate1.Name = "TxtRate1"
        Me.TxtRate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRate1.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRate1.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRate1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate1.Properties.EditFormat.FormatString = "n2"
        Me.TxtRate1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRate1.Properties.Mask.EditMask = "n2"
        Me.TxtRate1.Properties.NullText = "0.00"
        Me.TxtRate1.Size = New System.Drawing.Size(74, 20)
        Me.TxtRate1.TabIndex = 13
        '
        'TxtMoney1
        '
        Me.TxtMoney1.Location = New System.Drawing.Point(550, 140)
        Me.TxtMoney1.Name = "TxtMoney1"
        Me.TxtMoney1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMoney1.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMoney1.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMoney1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney1.Properties.EditFormat.FormatString = "n2"
        Me.TxtMoney1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMoney1.Properties.Mask.EditMask = "n2"
        Me.TxtMoney1.Properties.NullText = "0.00"
        Me.TxtMoney1.Size = New System.Drawing.Size(110, 20)
        Me.TxtMoney1.TabIndex = 12
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDays.Location = New System.Drawing.Point(261, 477)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(103, 20)
        Me.TxtDays.TabIndex = 65
        '
        'LbDays
        '
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(45, 479)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(160, 13)
        Me.LbDays.TabIndex = 405
        Me.LbDays.Text = "วัน เดือน ปี ที่ออกหนังสือรับรอง ฯ"
        '
        'LbTotalmoney
        '
        Me.LbTotalmoney.AutoSize = True
        Me.LbTotalmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalmoney.Location = New System.Drawing.Point(418, 479)
        Me.LbTotalmoney.Name = "LbTotalmoney"
        Me.LbTotalmoney.Size = New System.Drawing.Size(102, 13)
        Me.LbTotalmoney.TabIndex = 404
        Me.LbTotalmoney.Text = "รวมเงินที่จ่ายทั้งหมด"
        '
        'TxtTotalmoney
        '
        Me.TxtTotalmoney.Location = New System.Drawing.Point(550, 476)
        Me.TxtTotalmoney.Name = "TxtTotalmoney"
        Me.TxtTotalmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTotalmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalmoney.Properties.Mask.EditMask = "n2"
        Me.TxtTotalmoney.Properties.NullText = "0.00"
        Me.TxtTotalmoney.Size = New System.Drawing.Size(110, 20)
        Me.TxtTotalmoney.TabIndex = 66
        '
        'LbMoney13
        '
        Me.LbMoney13.AutoSize = True
        Me.LbMoney13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney13.Location = New System.Drawing.Point(175, 454)
        Me.LbMoney13.Name = "LbMoney13"
        Me.LbMoney13.Size = New System.Drawing.Size(69, 13)
        Me.LbMoney13.TabIndex = 403
        Me.LbMoney13.Text = "6. อื่น ๆ (ระบุ)"
        '
        'TxtDay13
        '
        Me.TxtDay13.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay13.Location = New System.Drawing.Point(78, 451)
        Me.TxtDay13.Name = "TxtDay13"
        Me.TxtDay13.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay13.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay13.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay13.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay13.TabIndex = 60
        '
        'LbDay13
        '
        Me.LbDay13.AutoSize = True
        Me.LbDay13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay13.Location = New System.Drawing.Point(45, 454)
        Me.LbDay13.Name = "LbDay13"
        Me.LbDay13.Size = New System.Drawing.Size(28, 13)
        Me.LbDay13.TabIndex = 402
        Me.LbDay13.Text = "วันที่"
        '
        'LbMoney12
        '
        Me.LbMoney12.AutoSize = True
        Me.LbMoney12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney12.Location = New System.Drawing.Point(175, 428)
        Me.LbMoney12.Name = "LbMoney12"
        Me.LbMoney12.Size = New System.Drawing.Size(185, 13)
        Me.LbMoney12.TabIndex = 401
        Me.LbMoney12.Text = "5. การจ่ายเงินได้ที่ต้องหักภาษี ณ ที่จ่าย"
        '
        'TxtDay12
        '
        Me.TxtDay12.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay12.Location = New System.Drawing.Point(78, 425)
        Me.TxtDay12.Name = "TxtDay12"
        Me.TxtDay12.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay12.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay12.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay12.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay12.TabIndex = 56
        '
        'LbDay12
        '
        Me.LbDay12.AutoSize = True
        Me.LbDay12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay12.Location = New System.Drawing.Point(45, 428)
        Me.LbDay12.Name = "LbDay12"
        Me.LbDay12.Size = New System.Drawing.Size(28, 13)
        Me.LbDay12.TabIndex = 400
        Me.LbDay12.Text = "วันที่"
        '
        'LbMoney11
        '
        Me.LbMoney11.AutoSize = True
        Me.LbMoney11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney11.Location = New System.Drawing.Point(196, 402)
        Me.LbMoney11.Name = "LbMoney11"
        Me.LbMoney11.Size = New System.Drawing.Size(163, 13)
        Me.LbMoney11.TabIndex = 399
        Me.LbMoney11.Text = "(3) กำไรเฉพาะส่วนที่ได้รับยกเว้น"
        '
        'TxtDay11
        '
        Me.TxtDay11.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay11.Location = New System.Drawing.Point(78, 399)
        Me.TxtDay11.Name = "TxtDay11"
        Me.TxtDay11.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay11.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay11.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay11.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay11.TabIndex = 52
        '
        'LbDay11
        '
        Me.LbDay11.AutoSize = True
        Me.LbDay11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay11.Location = New System.Drawing.Point(45, 402)
        Me.LbDay11.Name = "LbDay11"
        Me.LbDay11.Size = New System.Drawing.Size(28, 13)
        Me.LbDay11.TabIndex = 398
        Me.LbDay11.Text = "วันที่"
        '
        'LbMoney10
        '
        Me.LbMoney10.AutoSize = True
        Me.LbMoney10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney10.Location = New System.Drawing.Point(196, 376)
        Me.LbMoney10.Name = "LbMoney10"
        Me.LbMoney10.Size = New System.Drawing.Size(212, 13)
        Me.LbMoney10.TabIndex = 397
        Me.LbMoney10.Text = "(2) กิจการที่ได้รับยกเว้นภาษีเงินได้นิติบุคคล"
        '
        'TxtDay10
        '
        Me.TxtDay10.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay10.Location = New System.Drawing.Point(78, 373)
        Me.TxtDay10.Name = "TxtDay10"
        Me.TxtDay10.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay10.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay10.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay10.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay10.TabIndex = 48
        '
        'LbDay10
        '
        Me.LbDay10.AutoSize = True
        Me.LbDay10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay10.Location = New System.Drawing.Point(45, 376)
        Me.LbDay10.Name = "LbDay10"
        Me.LbDay10.Size = New System.Drawing.Size(28, 13)
        Me.LbDay10.TabIndex = 396
        Me.LbDay10.Text = "วันที่"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(260, 451)
        Me.TxtComments.MaxLength = 150
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(260, 20)
        Me.TxtComments.TabIndex = 61
        '
        'TxtDes
        '
        Me.TxtDes.Location = New System.Drawing.Point(332, 347)
        Me.TxtDes.MaxLength = 100
        Me.TxtDes.Name = "TxtDes"
        Me.TxtDes.Size = New System.Drawing.Size(188, 20)
        Me.TxtDes.TabIndex = 44
        '
        'LbMoney9
        '
        Me.LbMoney9.AutoSize = True
        Me.LbMoney9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney9.Location = New System.Drawing.Point(207, 350)
        Me.LbMoney9.Name = "LbMoney9"
        Me.LbMoney9.Size = New System.Drawing.Size(114, 13)
        Me.LbMoney9.TabIndex = 388
        Me.LbMoney9.Text = "(1)(1.4) อัตราอื่นๆ (ระบุ)"
        '
        'TxtDay9
        '
        Me.TxtDay9.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay9.Location = New System.Drawing.Point(78, 347)
        Me.TxtDay9.Name = "TxtDay9"
        Me.TxtDay9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay9.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay9.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay9.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay9.TabIndex = 43
        '
        'LbDay9
        '
        Me.LbDay9.AutoSize = True
        Me.LbDay9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay9.Location = New System.Drawing.Point(45, 350)
        Me.LbDay9.Name = "LbDay9"
        Me.LbDay9.Size = New System.Drawing.Size(28, 13)
        Me.LbDay9.TabIndex = 387
        Me.LbDay9.Text = "วันที่"
        '
        'LbMoney8
        '
        Me.LbMoney8.AutoSize = True
        Me.LbMoney8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney8.Location = New System.Drawing.Point(207, 324)
        Me.LbMoney8.Name = "LbMoney8"
        Me.LbMoney8.Size = New System.Drawing.Size(175, 13)
        Me.LbMoney8.TabIndex = 386
        Me.LbMoney8.Text = "(1)(1.3) อัตราร้อยละ 20 ของกำไรสุทธิ"
        '
        'TxtDay8
        '
        Me.TxtDay8.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay8.Location = New System.Drawing.Point(78, 321)
        Me.TxtDay8.Name = "TxtDay8"
        Me.TxtDay8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay8.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay8.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay8.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay8.TabIndex = 39
        '
        'LbDay8
        '
        Me.LbDay8.AutoSize = True
        Me.LbDay8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay8.Location = New System.Drawing.Point(45, 324)
        Me.LbDay8.Name = "LbDay8"
        Me.LbDay8.Size = New System.Drawing.Size(28, 13)
        Me.LbDay8.TabIndex = 385
        Me.LbDay8.Text = "วันที่"
        '
        'LbMoney7
        '
        Me.LbMoney7.AutoSize = True
        Me.LbMoney7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney7.Location = New System.Drawing.Point(207, 298)
        Me.LbMoney7.Name = "LbMoney7"
        Me.LbMoney7.Size = New System.Drawing.Size(175, 13)
        Me.LbMoney7.TabIndex = 384
        Me.LbMoney7.Text = "(1)(1.2) อัตราร้อยละ 25 ของกำไรสุทธิ"
        '
        'TxtDay7
        '
        Me.TxtDay7.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay7.Location = New System.Drawing.Point(78, 295)
        Me.TxtDay7.Name = "TxtDay7"
        Me.TxtDay7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay7.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay7.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay7.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay7.TabIndex = 35
        '
        'LbDay7
        '
        Me.LbDay7.AutoSize = True
        Me.LbDay7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay7.Location = New System.Drawing.Point(45, 298)
        Me.LbDay7.Name = "LbDay7"
        Me.LbDay7.Size = New System.Drawing.Size(28, 13)
        Me.LbDay7.TabIndex = 383
        Me.LbDay7.Text = "วันที่"
        '
        'LbMoney6
        '
        Me.LbMoney6.AutoSize = True
        Me.LbMoney6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney6.Location = New System.Drawing.Point(207, 272)
        Me.LbMoney6.Name = "LbMoney6"
        Me.LbMoney6.Size = New System.Drawing.Size(175, 13)
        Me.LbMoney6.TabIndex = 382
        Me.LbMoney6.Text = "(1)(1.1) อัตราร้อยละ 30 ของกำไรสุทธิ"
        '
        'TxtDay6
        '
        Me.TxtDay6.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay6.Location = New System.Drawing.Point(78, 269)
        Me.TxtDay6.Name = "TxtDay6"
        Me.TxtDay6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay6.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay6.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay6.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay6.TabIndex = 31
        '
        'LbDay6
        '
        Me.LbDay6.AutoSize = True
        Me.LbDay6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay6.Location = New System.Drawing.Point(45, 272)
        Me.LbDay6.Name = "LbDay6"
        Me.LbDay6.Size = New System.Drawing.Size(28, 13)
        Me.LbDay6.TabIndex = 381
        Me.LbDay6.Text = "วันที่"
        '
        'LbMoney5
        '
        Me.LbMoney5.AutoSize = True
        Me.LbMoney5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney5.Location = New System.Drawing.Point(187, 246)
        Me.LbMoney5.Name = "LbMoney5"
        Me.LbMoney5.Size = New System.Drawing.Size(156, 13)
        Me.LbMoney5.TabIndex = 380
        Me.LbMoney5.Text = "(ข) เงินปันผล เงินส่วนแบ่ง กำไร"
        '
        'TxtDay5
        '
        Me.TxtDay5.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay5.Location = New System.Drawing.Point(78, 243)
        Me.TxtDay5.Name = "TxtDay5"
        Me.TxtDay5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay5.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay5.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay5.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay5.TabIndex = 27
        '
        'LbDay5
        '
        Me.LbDay5.AutoSize = True
        Me.LbDay5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay5.Location = New System.Drawing.Point(45, 246)
        Me.LbDay5.Name = "LbDay5"
        Me.LbDay5.Size = New System.Drawing.Size(28, 13)
        Me.LbDay5.TabIndex = 379
        Me.LbDay5.Text = "วันที่"
        '
        'LbMoney4
        '
        Me.LbMoney4.AutoSize = True
        Me.LbMoney4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney4.Location = New System.Drawing.Point(175, 220)
        Me.LbMoney4.Name = "LbMoney4"
        Me.LbMoney4.Size = New System.Drawing.Size(89, 13)
        Me.LbMoney4.TabIndex = 378
        Me.LbMoney4.Text = "4. (ก) ค่าดอกเบี้ย "
        '
        'TxtDay4
        '
        Me.TxtDay4.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay4.Location = New System.Drawing.Point(78, 217)
        Me.TxtDay4.Name = "TxtDay4"
        Me.TxtDay4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay4.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay4.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay4.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay4.TabIndex = 23
        '
        'LbDay4
        '
        Me.LbDay4.AutoSize = True
        Me.LbDay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay4.Location = New System.Drawing.Point(45, 220)
        Me.LbDay4.Name = "LbDay4"
        Me.LbDay4.Size = New System.Drawing.Size(28, 13)
        Me.LbDay4.TabIndex = 377
        Me.LbDay4.Text = "วันที่"
        '
        'LbMoney3
        '
        Me.LbMoney3.AutoSize = True
        Me.LbMoney3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney3.Location = New System.Drawing.Point(175, 194)
        Me.LbMoney3.Name = "LbMoney3"
        Me.LbMoney3.Size = New System.Drawing.Size(85, 13)
        Me.LbMoney3.TabIndex = 376
        Me.LbMoney3.Text = "3. ค่าแห่งลิขสิทธิ์ "
        '
        'TxtDay3
        '
        Me.TxtDay3.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay3.Location = New System.Drawing.Point(78, 191)
        Me.TxtDay3.Name = "TxtDay3"
        Me.TxtDay3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay3.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay3.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay3.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay3.TabIndex = 19
        '
        'LbDay3
        '
        Me.LbDay3.AutoSize = True
        Me.LbDay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay3.Location = New System.Drawing.Point(45, 194)
        Me.LbDay3.Name = "LbDay3"
        Me.LbDay3.Size = New System.Drawing.Size(28, 13)
        Me.LbDay3.TabIndex = 375
        Me.LbDay3.Text = "วันที่"
        '
        'LbMoney2
        '
        Me.LbMoney2.AutoSize = True
        Me.LbMoney2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney2.Location = New System.Drawing.Point(175, 168)
        Me.LbMoney2.Name = "LbMoney2"
        Me.LbMoney2.Size = New System.Drawing.Size(138, 13)
        Me.LbMoney2.TabIndex = 374
        Me.LbMoney2.Text = "2. ค่าธรรมเนียม ค่านายหน้า"
        '
        'TxtDay2
        '
        Me.TxtDay2.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay2.Location = New System.Drawing.Point(78, 165)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay2.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay2.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay2.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay2.TabIndex = 15
        '
        'LbDay2
        '
        Me.LbDay2.AutoSize = True
        Me.LbDay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay2.Location = New System.Drawing.Point(45, 168)
        Me.LbDay2.Name = "LbDay2"
        Me.LbDay2.Size = New System.Drawing.Size(28, 13)
        Me.LbDay2.TabIndex = 373
        Me.LbDay2.Text = "วันที่"
        '
        'LbMoney1
        '
        Me.LbMoney1.AutoSize = True
        Me.LbMoney1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoney1.Location = New System.Drawing.Point(175, 142)
        Me.LbMoney1.Name = "LbMoney1"
        Me.LbMoney1.Size = New System.Drawing.Size(168, 13)
        Me.LbMoney1.TabIndex = 372
        Me.LbMoney1.Text = "1. เงินเดือน ค่าจ้าง เบี้ยเลี้ยง โบนัส"
        '
        'TxtDay1
        '
        Me.TxtDay1.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDay1.Location = New System.Drawing.Point(78, 139)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDay1.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDay1.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDay1.Size = New System.Drawing.Size(92, 20)
        Me.TxtDay1.TabIndex = 11
        '
        'LbDay1
        '
        Me.LbDay1.AutoSize = True
        Me.LbDay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDay1.Location = New System.Drawing.Point(45, 142)
        Me.LbDay1.Name = "LbDay1"
        Me.LbDay1.Size = New System.Drawing.Size(28, 13)
        Me.LbDay1.TabIndex = 371
        Me.LbDay1.Text = "วันที่"
        '
        'ChkTax3
        '
        Me.ChkTax3.AutoSize = True
        Me.ChkTax3.Location = New System.Drawing.Point(750, 90)
        Me.ChkTax3.Name = "ChkTax3"
        Me.ChkTax3.Size = New System.Drawing.Size(120, 17)
        Me.ChkTax3.TabIndex = 360
        Me.ChkTax3.Text = "(2) ภ.ง.ด. 1ก(พิเศษ)"
        Me.ChkTax3.UseVisualStyleBackColor = True
        '
        'ChkTax8
        '
        Me.ChkTax8.AutoSize = True
        Me.ChkTax8.Location = New System.Drawing.Point(884, 116)
        Me.ChkTax8.Name = "ChkTax8"
        Me.ChkTax8.Size = New System.Drawing.Size(84, 17)
        Me.ChkTax8.TabIndex = 359
        Me.ChkTax8.Text = "(7) ภ.ง.ด. 53"
        Me.ChkTax8.UseVisualStyleBackColor = True
        '
        'ChkTax7
        '
        Me.ChkTax7.AutoSize = True
        Me.ChkTax7.Location = New System.Drawing.Point(750, 116)
        Me.ChkTax7.Name = "ChkTax7"
        Me.ChkTax7.Size = New System.Drawing.Size(85, 17)
        Me.ChkTax7.TabIndex = 358
        Me.ChkTax7.Text = "(6) ภ.ง.ด. 3ก"
        Me.ChkTax7.UseVisualStyleBackColor = True
        '
        'ChkTax6
        '
        Me.ChkTax6.AutoSize = True
        Me.ChkTax6.Location = New System.Drawing.Point(658, 115)
        Me.ChkTax6.Name = "ChkTax6"
        Me.ChkTax6.Size = New System.Drawing.Size(85, 17)
        Me.ChkTax6.TabIndex = 357
        Me.ChkTax6.Text = "(5) ภ.ง.ด. 2ก"
        Me.ChkTax6.UseVisualStyleBackColor = True
        '
        'ChkTax5
        '
        Me.ChkTax5.AutoSize = True
        Me.ChkTax5.Location = New System.Drawing.Point(561, 114)
        Me.ChkTax5.Name = "ChkTax5"
        Me.ChkTax5.Size = New System.Drawing.Size(78, 17)
        Me.ChkTax5.TabIndex = 356
        Me.ChkTax5.Text = "(4) ภ.ง.ด. 3"
        Me.ChkTax5.UseVisualStyleBackColor = True
        '
        'ChkTax4
        '
        Me.ChkTax4.AutoSize = True
        Me.ChkTax4.Location = New System.Drawing.Point(884, 90)
        Me.ChkTax4.Name = "ChkTax4"
        Me.ChkTax4.Size = New System.Drawing.Size(78, 17)
        Me.ChkTax4.TabIndex = 355
        Me.ChkTax4.Text = "(3) ภ.ง.ด. 2"
        Me.ChkTax4.UseVisualStyleBackColor = True
        '
        'ChkTax2
        '
        Me.ChkTax2.AutoSize = True
        Me.ChkTax2.Location = New System.Drawing.Point(658, 90)
        Me.ChkTax2.Name = "ChkTax2"
        Me.ChkTax2.Size = New System.Drawing.Size(85, 17)
        Me.ChkTax2.TabIndex = 354
        Me.ChkTax2.Text = "(1) ภ.ง.ด. 1ก"
        Me.ChkTax2.UseVisualStyleBackColor = True
        '
        'ChkTax1
        '
        Me.ChkTax1.AutoSize = True
        Me.ChkTax1.Location = New System.Drawing.Point(561, 91)
        Me.ChkTax1.Name = "ChkTax1"
        Me.ChkTax1.Size = New System.Drawing.Size(62, 17)
        Me.ChkTax1.TabIndex = 353
        Me.ChkTax1.Text = "ใบแนบ"
        Me.ChkTax1.UseVisualStyleBackColor = True
        '
        'TxtDocno
        '
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.Location = New System.Drawing.Point(78, 10)
        Me.TxtDocno.MaxLength = 15
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(143, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'LbDocno
        '
        Me.LbDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocno.Location = New System.Drawing.Point(6, 13)
        Me.LbDocno.Name = "LbDocno"
        Me.LbDocno.Size = New System.Drawing.Size(66, 13)
        Me.LbDocno.TabIndex = 342
        Me.LbDocno.Text = "เลขที่เอกสาร"
        Me.LbDocno.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.TabControlFHD.TabIndex = 7
        Me.TabControlFHD.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.GridControlSeekholdtax)
        Me.TabPage4.Controls.Add(Me.BtnCleartext)
        Me.TabPage4.Controls.Add(Me.LbEndday)
        Me.TabPage4.Controls.Add(Me.TxtEndday)
        Me.TabPage4.Controls.Add(Me.LbBeginday)
        Me.TabPage4.Controls.Add(Me.TxtBeginday)
        Me.TabPage4.Controls.Add(Me.LbSeektopic)
        Me.TabPage4.Controls.Add(Me.BtnSeekardeposit)
        Me.TabPage4.Controls.Add(Me.TxtSeekholdtax)
        Me.TabPage4.ImageIndex = 1
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(727, 783)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "ค้นหาข้อมูล"
        '
        'GridControlSeekholdtax
        '
        Me.GridControlSeekholdtax.Location = New System.Drawing.Point(6, 44)
        Me.GridControlSeekholdtax.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSeekholdtax.MainView = Me.GridViewSeekholdtax
        Me.GridControlSeekholdtax.Name = "GridControlSeekholdtax"
        Me.GridControlSeekholdtax.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpSeekAmount})
        Me.GridControlSeekholdtax.Size = New System.Drawing.Size(715, 735)
        Me.GridControlSeekholdtax.TabIndex = 131
        Me.GridControlSeekholdtax.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSeekholdtax})
        '
        'GridViewSeekholdtax
        '
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSeekholdtax.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewSeekholdtax.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekholdtax.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSeekholdtax.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekholdtax.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSeekholdtax.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekholdtax.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekholdtax.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSeekholdtax.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSeekholdtax.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSeekholdtax.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSeekholdtax.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSeekholdtax.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSeekholdtax.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSeekholdtax.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSeekholdtax.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekholdtax.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSeekholdtax.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSeekholdtax.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSeekholdtax.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSeekholdtax.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSeekholdtax.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSeekholdtax.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSeekholdtax.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSeekholdtax.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Days, Me.Docno, Me.Apname, Me.Totaltax})
        Me.GridViewSeekholdtax.GridControl = Me.GridControlSeekholdtax
        Me.GridViewSeekholdtax.Name = "GridViewSeekholdtax"
        Me.GridViewSeekholdtax.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewSeekholdtax.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSeekholdtax.OptionsCustomization.AllowGroup = False
        Me.GridViewSeekholdtax.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewSeekholdtax.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSeekholdtax.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSeekholdtax.OptionsView.ShowGroupPanel = False
        Me.GridViewSeekholdtax.OptionsView.ShowIndicator = False
        Me.GridViewSeekholdtax.PaintStyleName = "Office2003"
        '
        'Days
        '
        Me.Days.Caption = "วันที่"
        Me.Days.FieldName = "Days"
        Me.Days.Name = "Days"
        Me.Days.OptionsColumn.AllowEdit = False
        Me.Days.OptionsColumn.AllowFocus = False
        Me.Days.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Days.OptionsFilter.AllowAutoFilter = False
        Me.Days.OptionsFilter.AllowFilter = False
        Me.Days.Visible = True
        Me.Days.VisibleIndex = 0
        Me.Days.Width = 128
        '
        'Docno
        '
        Me.Docno.Caption = "เลขที่เอกสาร"
        Me.Docno.FieldName = "Docno"
        Me.Docno.Name = "Docno"
        Me.Docno.OptionsColumn.AllowEdit = False
        Me.Docno.OptionsColumn.AllowFocus = False
        Me.Docno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Docno.OptionsFilter.AllowAutoFilter = False
        Me.Docno.OptionsFilter.AllowFilter = False
        Me.Docno.Visible = True
        Me.Docno.VisibleIndex = 1
        Me.Docno.Width = 140
        '
        'Apname
        '
        Me.Apname.Caption = "ชื่อ - นามสกุล"
        Me.Apname.FieldName = "Apname"
        Me.Apname.Name = "Apname"
        Me.Apname.OptionsColumn.AllowEdit = False
        Me.Apname.OptionsColumn.AllowFocus = False
        Me.Apname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Apname.OptionsFilter.AllowAutoFilter = False
        Me.Apname.OptionsFilter.AllowFilter = False
        Me.Apname.Visible = True
        Me.Apname.VisibleIndex = 2
        Me.Apname.Width = 329
        '
        'Totaltax
        '
        Me.Totaltax.Caption = "รวมเงินภาษี"
        Me.Totaltax.ColumnEdit = Me.RpSeekAmount
        Me.Totaltax.DisplayFormat.FormatString = "n2"
        Me.Totaltax.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totaltax.FieldName = "Totaltax"
        Me.Totaltax.Name = "Totaltax"
        Me.Totaltax.OptionsColumn.AllowEdit = False
        Me.Totaltax.OptionsColumn.AllowFocus = False
        Me.Totaltax.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totaltax.OptionsFilter.AllowAutoFilter = False
        Me.Totaltax.OptionsFilter.AllowFilter = False
        Me.Totaltax.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Totalremain", "n2")})
        Me.Totaltax.Visible = True
        Me.Totaltax.VisibleIndex = 3
        Me.Totaltax.Width = 116
        '
        'RpSeekAmount
        '
        Me.RpSeekAmount.AutoHeight = False
        Me.RpSeekAmount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpSeekAmount.Name = "RpSeekAmount"
        '
        'BtnCleartext
        '
        Me.BtnCleartext.Image = CType(resources.GetObject("BtnCleartext.Image"), System.Drawing.Image)
        Me.BtnCleartext.Location = New System.Drawing.Point(611, 12)
        Me.BtnCleartext.Name = "BtnCleartext"
        Me.BtnCleartext.Size = New System.Drawing.Size(27, 23)
        Me.BtnCleartext.TabIndex = 130
        Me.BtnCleartext.TabStop = False
        Me.BtnCleartext.UseVisualStyleBackColor = True
        '
        'LbEndday
        '
        Me.LbEndday.AutoSize = True
        Me.LbEndday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndday.Location = New System.Drawing.Point(151, 17)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(19, 13)
        Me.LbEndday.TabIndex = 129
        Me.LbEndday.Text = "ถึง"
        Me.LbEndday.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = Nothing
        Me.TxtEndday.Location = New System.Drawing.Point(185, 14)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtEndday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtEndday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtEndday.Size = New System.Drawing.Size(110, 20)
        Me.TxtEndday.TabIndex = 128
        '
        'LbBeginday
        '
        Me.LbBeginday.AutoSize = True
        Me.LbBeginday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginday.Location = New System.Drawing.Point(1, 17)
        Me.LbBeginday.Name = "LbBeginday"
        Me.LbBeginday.Size = New System.Drawing.Size(28, 13)
        Me.LbBeginday.TabIndex = 127
        Me.LbBeginday.Text = "วันที่"
        Me.LbBeginday.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtBeginday
        '
        Me.TxtBeginday.EditValue = Nothing
        Me.TxtBeginday.Location = New System.Drawing.Point(35, 14)
        Me.TxtBeginday.Name = "TxtBeginday"
        Me.TxtBeginday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtBeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBeginday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtBeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtBeginday.Size = New System.Drawing.Size(110, 20)
        Me.TxtBeginday.TabIndex = 126
        '
        'LbSeektopic
        '
        Me.LbSeektopic.AutoSize = True
        Me.LbSeektopic.Location = New System.Drawing.Point(301, 17)
        Me.LbSeektopic.Name = "LbSeektopic"
        Me.LbSeektopic.Size = New System.Drawing.Size(61, 13)
        Me.LbSeektopic.TabIndex = 125
        Me.LbSeektopic.Text = "รายละเอียด"
        '
        'BtnSeekardeposit
        '
        Me.BtnSeekardeposit.Image = CType(resources.GetObject("BtnSeekardeposit.Image"), System.Drawing.Image)
        Me.BtnSeekardeposit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeekardeposit.Location = New System.Drawing.Point(644, 6)
        Me.BtnSeekardeposit.Name = "BtnSeekardeposit"
        Me.BtnSeekardeposit.Size = New System.Drawing.Size(75, 35)
        Me.BtnSeekardeposit.TabIndex = 124
        Me.BtnSeekardeposit.Text = "ค้น (F7)"
        Me.BtnSeekardeposit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeekardeposit.UseVisualStyleBackColor = True
        '
        'TxtSeekholdtax
        '
        Me.TxtSeekholdtax.Location = New System.Drawing.Point(368, 14)
        Me.TxtSeekholdtax.MaxLength = 200
        Me.TxtSeekholdtax.Name = "TxtSeekholdtax"
        Me.TxtSeekholdtax.Size = New System.Drawing.Size(237, 20)
        Me.TxtSeekholdtax.TabIndex = 123
        '
        'Frm_holdtax
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1739, 841)
        Me.Controls.Add(Me.TabControlFHD)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Frm_holdtax"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกภาษี หัก ณ ที่จ่าย"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtTotaltax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotal1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMoney1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay13.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay12.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay11.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay10.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay9.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay8.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay7.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay6.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay5.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay4.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay3.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay2.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay1.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDay1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlFHD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlSeekholdtax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSeekholdtax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSeekAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
