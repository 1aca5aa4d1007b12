<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_permission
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_permission))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbUsercode = New System.Windows.Forms.Label()
        Me.TxtUsercode = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.TxtUsername = New System.Windows.Forms.TextBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Formname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Canopen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Canadd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Canedit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Candelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Canprint = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Candesign = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripClear, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 0
        '
        'ToolStripSave
        '
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(84, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
        '
        'ToolStripClear
        '
        Me.ToolStripClear.Image = CType(resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(74, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)"
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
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
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LbUsercode)
        Me.TabPage1.Controls.Add(Me.TxtUsercode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtUsername)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 519)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "สิทธิ์การใช้งาน"
        '
        'LbUsercode
        '
        Me.LbUsercode.AutoSize = True
        Me.LbUsercode.Location = New System.Drawing.Point(12, 17)
        Me.LbUsercode.Name = "LbUsercode"
        Me.LbUsercode.Size = New System.Drawing.Size(60, 13)
        Me.LbUsercode.TabIndex = 0
        Me.LbUsercode.Text = "รหัสผู้ใช้"
        '
        'TxtUsercode
        '
        Me.TxtUsercode.Location = New System.Drawing.Point(93, 14)
        Me.TxtUsercode.MaxLength = 30
        Me.TxtUsercode.Name = "TxtUsercode"
        Me.TxtUsercode.Size = New System.Drawing.Size(210, 20)
        Me.TxtUsercode.TabIndex = 1
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(309, 12)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 2
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'TxtUsername
        '
        Me.TxtUsername.Location = New System.Drawing.Point(342, 14)
        Me.TxtUsername.Name = "TxtUsername"
        Me.TxtUsername.ReadOnly = True
        Me.TxtUsername.Size = New System.Drawing.Size(390, 20)
        Me.TxtUsername.TabIndex = 3
        Me.TxtUsername.TabStop = False
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(9, 45)
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpCheck})
        Me.GridControl.Size = New System.Drawing.Size(979, 465)
        Me.GridControl.TabIndex = 4
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Formname, Me.Canopen, Me.Canadd, Me.Canedit, Me.Candelete, Me.Canprint, Me.Candesign})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsView.ShowGroupPanel = False
        '
        'Formname
        '
        Me.Formname.Caption = "หน้าจอ"
        Me.Formname.FieldName = "Formname"
        Me.Formname.Name = "Formname"
        Me.Formname.OptionsColumn.AllowEdit = False
        Me.Formname.Visible = True
        Me.Formname.VisibleIndex = 0
        Me.Formname.Width = 300
        '
        'Canopen
        '
        Me.Canopen.Caption = "เปิด"
        Me.Canopen.ColumnEdit = Me.RpCheck
        Me.Canopen.FieldName = "Canopen"
        Me.Canopen.Name = "Canopen"
        Me.Canopen.Visible = True
        Me.Canopen.VisibleIndex = 1
        Me.Canopen.Width = 100
        '
        'Canadd
        '
        Me.Canadd.Caption = "เพิ่ม"
        Me.Canadd.ColumnEdit = Me.RpCheck
        Me.Canadd.FieldName = "Canadd"
        Me.Canadd.Name = "Canadd"
        Me.Canadd.Visible = True
        Me.Canadd.VisibleIndex = 2
        Me.Canadd.Width = 100
        '
        'Canedit
        '
        Me.Canedit.Caption = "แก้ไข"
        Me.Canedit.ColumnEdit = Me.RpCheck
        Me.Canedit.FieldName = "Canedit"
        Me.Canedit.Name = "Canedit"
        Me.Canedit.Visible = True
        Me.Canedit.VisibleIndex = 3
        Me.Canedit.Width = 100
        '
        'Candelete
        '
        Me.Candelete.Caption = "ลบ"
        Me.Candelete.ColumnEdit = Me.RpCheck
        Me.Candelete.FieldName = "Candelete"
        Me.Candelete.Name = "Candelete"
        Me.Candelete.Visible = True
        Me.Candelete.VisibleIndex = 4
        Me.Candelete.Width = 100
        '
        'Canprint
        '
        Me.Canprint.Caption = "พิมพ์"
        Me.Canprint.ColumnEdit = Me.RpCheck
        Me.Canprint.FieldName = "Canprint"
        Me.Canprint.Name = "Canprint"
        Me.Canprint.Visible = True
        Me.Canprint.VisibleIndex = 5
        Me.Canprint.Width = 100
        '
        'Candesign
        '
        Me.Candesign.Caption = "ออกแบบ"
        Me.Candesign.ColumnEdit = Me.RpCheck
        Me.Candesign.FieldName = "Candesign"
        Me.Candesign.Name = "Candesign"
        Me.Candesign.Visible = True
        Me.Candesign.VisibleIndex = 6
        Me.Candesign.Width = 100
        '
        'RpCheck
        '
        Me.RpCheck.AutoHeight = False
        Me.RpCheck.Name = "RpCheck"
        '
        'Frm_permission
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_permission"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "กำหนดสิทธิ์การใช้งาน"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbUsercode As System.Windows.Forms.Label
    Friend WithEvents TxtUsercode As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents TxtUsername As System.Windows.Forms.TextBox
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Formname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Canopen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Canadd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Canedit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Candelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Canprint As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Candesign As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpCheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
