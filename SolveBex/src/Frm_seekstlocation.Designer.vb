<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_seekstlocation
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbStcode = New System.Windows.Forms.Label()
        Me.TxtStcode = New System.Windows.Forms.TextBox()
        Me.LbStdes = New System.Windows.Forms.Label()
        Me.TxtStdes = New System.Windows.Forms.TextBox()
        Me.LbUsecount = New System.Windows.Forms.Label()
        Me.TxtUsecount = New System.Windows.Forms.TextBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Locationcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locationdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Location = New System.Drawing.Point(8, 8)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(536, 330)
        Me.TabControl.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LbStcode)
        Me.TabPage1.Controls.Add(Me.TxtStcode)
        Me.TabPage1.Controls.Add(Me.LbStdes)
        Me.TabPage1.Controls.Add(Me.TxtStdes)
        Me.TabPage1.Controls.Add(Me.LbUsecount)
        Me.TabPage1.Controls.Add(Me.TxtUsecount)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(528, 304)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ที่เก็บสินค้า"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LbStcode
        '
        Me.LbStcode.AutoSize = True
        Me.LbStcode.Location = New System.Drawing.Point(8, 11)
        Me.LbStcode.Name = "LbStcode"
        Me.LbStcode.Size = New System.Drawing.Size(60, 13)
        Me.LbStcode.TabIndex = 1
        Me.LbStcode.Text = "รหัสสินค้า"
        '
        'TxtStcode
        '
        Me.TxtStcode.Location = New System.Drawing.Point(90, 8)
        Me.TxtStcode.Name = "TxtStcode"
        Me.TxtStcode.ReadOnly = True
        Me.TxtStcode.Size = New System.Drawing.Size(120, 20)
        Me.TxtStcode.TabIndex = 2
        Me.TxtStcode.TabStop = False
        '
        'LbStdes
        '
        Me.LbStdes.AutoSize = True
        Me.LbStdes.Location = New System.Drawing.Point(8, 37)
        Me.LbStdes.Name = "LbStdes"
        Me.LbStdes.Size = New System.Drawing.Size(60, 13)
        Me.LbStdes.TabIndex = 3
        Me.LbStdes.Text = "รายละเอียด"
        '
        'TxtStdes
        '
        Me.TxtStdes.Location = New System.Drawing.Point(90, 34)
        Me.TxtStdes.Name = "TxtStdes"
        Me.TxtStdes.ReadOnly = True
        Me.TxtStdes.Size = New System.Drawing.Size(300, 20)
        Me.TxtStdes.TabIndex = 4
        Me.TxtStdes.TabStop = False
        '
        'LbUsecount
        '
        Me.LbUsecount.AutoSize = True
        Me.LbUsecount.Location = New System.Drawing.Point(8, 63)
        Me.LbUsecount.Name = "LbUsecount"
        Me.LbUsecount.Size = New System.Drawing.Size(60, 13)
        Me.LbUsecount.TabIndex = 5
        Me.LbUsecount.Text = "หน่วยนับ"
        '
        'TxtUsecount
        '
        Me.TxtUsecount.Location = New System.Drawing.Point(90, 60)
        Me.TxtUsecount.Name = "TxtUsecount"
        Me.TxtUsecount.ReadOnly = True
        Me.TxtUsecount.Size = New System.Drawing.Size(120, 20)
        Me.TxtUsecount.TabIndex = 6
        Me.TxtUsecount.TabStop = False
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(6, 86)
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.Size = New System.Drawing.Size(516, 210)
        Me.GridControl.TabIndex = 7
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Locationcode, Me.Locationdes, Me.Quan})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsBehavior.Editable = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsView.ShowGroupPanel = False
        '
        'Locationcode
        '
        Me.Locationcode.Caption = "รหัสที่เก็บ"
        Me.Locationcode.FieldName = "Locationcode"
        Me.Locationcode.Name = "Locationcode"
        Me.Locationcode.Visible = True
        Me.Locationcode.VisibleIndex = 0
        Me.Locationcode.Width = 90
        '
        'Locationdes
        '
        Me.Locationdes.Caption = "รายละเอียด"
        Me.Locationdes.FieldName = "Locationdes"
        Me.Locationdes.Name = "Locationdes"
        Me.Locationdes.Visible = True
        Me.Locationdes.VisibleIndex = 1
        Me.Locationdes.Width = 200
        '
        'Quan
        '
        Me.Quan.Caption = "คงเหลือ"
        Me.Quan.DisplayFormat.FormatString = "n2"
        Me.Quan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Quan.FieldName = "Quan"
        Me.Quan.Name = "Quan"
        Me.Quan.Visible = True
        Me.Quan.VisibleIndex = 2
        Me.Quan.Width = 100
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(370, 344)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(80, 30)
        Me.BtnOK.TabIndex = 8
        Me.BtnOK.Text = "ตกลง"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(460, 344)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(80, 30)
        Me.BtnExit.TabIndex = 9
        Me.BtnExit.Text = "ออก (F9)"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'Frm_seekstlocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 382)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_seekstlocation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ที่เก็บสินค้า"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbStcode As System.Windows.Forms.Label
    Friend WithEvents TxtStcode As System.Windows.Forms.TextBox
    Friend WithEvents LbStdes As System.Windows.Forms.Label
    Friend WithEvents TxtStdes As System.Windows.Forms.TextBox
    Friend WithEvents LbUsecount As System.Windows.Forms.Label
    Friend WithEvents TxtUsecount As System.Windows.Forms.TextBox
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Locationcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Locationdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Quan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
