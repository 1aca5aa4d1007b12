<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_seekpromotionfree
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
        Me.LbSeektopic = New System.Windows.Forms.Label()
        Me.TxtSeek = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Promotioncode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Promotiondes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Probeginday = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Proendday = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Promotionexp = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.TabPage1.Controls.Add(Me.LbSeektopic)
        Me.TabPage1.Controls.Add(Me.TxtSeek)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(528, 304)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ค้นหาโปรโมชั่นของแถม"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LbSeektopic
        '
        Me.LbSeektopic.AutoSize = True
        Me.LbSeektopic.Location = New System.Drawing.Point(8, 11)
        Me.LbSeektopic.Name = "LbSeektopic"
        Me.LbSeektopic.Size = New System.Drawing.Size(60, 13)
        Me.LbSeektopic.TabIndex = 1
        Me.LbSeektopic.Text = "ค้นหา"
        '
        'TxtSeek
        '
        Me.TxtSeek.Location = New System.Drawing.Point(90, 8)
        Me.TxtSeek.Name = "TxtSeek"
        Me.TxtSeek.Size = New System.Drawing.Size(300, 20)
        Me.TxtSeek.TabIndex = 2
        '
        'BtnSeek
        '
        Me.BtnSeek.Location = New System.Drawing.Point(400, 6)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(90, 24)
        Me.BtnSeek.TabIndex = 3
        Me.BtnSeek.Text = "ค้นหา (F7)"
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(6, 36)
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.Size = New System.Drawing.Size(516, 260)
        Me.GridControl.TabIndex = 5
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Promotioncode, Me.Promotiondes, Me.Probeginday, Me.Proendday, Me.Promotionexp})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsBehavior.Editable = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsView.ShowGroupPanel = False
        '
        'Promotioncode
        '
        Me.Promotioncode.Caption = "รหัสโปรโมชั่น"
        Me.Promotioncode.FieldName = "Promotioncode"
        Me.Promotioncode.Name = "Promotioncode"
        Me.Promotioncode.Visible = True
        Me.Promotioncode.VisibleIndex = 0
        Me.Promotioncode.Width = 100
        '
        'Promotiondes
        '
        Me.Promotiondes.Caption = "รายละเอียด"
        Me.Promotiondes.FieldName = "Promotiondes"
        Me.Promotiondes.Name = "Promotiondes"
        Me.Promotiondes.Visible = True
        Me.Promotiondes.VisibleIndex = 1
        Me.Promotiondes.Width = 220
        '
        'Probeginday
        '
        Me.Probeginday.Caption = "วันที่เริ่ม"
        Me.Probeginday.FieldName = "Probeginday"
        Me.Probeginday.Name = "Probeginday"
        Me.Probeginday.Visible = True
        Me.Probeginday.VisibleIndex = 2
        Me.Probeginday.Width = 80
        '
        'Proendday
        '
        Me.Proendday.Caption = "วันที่สิ้นสุด"
        Me.Proendday.FieldName = "Proendday"
        Me.Proendday.Name = "Proendday"
        Me.Proendday.Visible = True
        Me.Proendday.VisibleIndex = 3
        Me.Proendday.Width = 80
        '
        'Promotionexp
        '
        Me.Promotionexp.Caption = "ใช้งาน"
        Me.Promotionexp.FieldName = "Promotionexp"
        Me.Promotionexp.Name = "Promotionexp"
        Me.Promotionexp.Visible = True
        Me.Promotionexp.VisibleIndex = 4
        Me.Promotionexp.Width = 50
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(370, 344)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(80, 30)
        Me.BtnOK.TabIndex = 6
        Me.BtnOK.Text = "ตกลง"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(460, 344)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(80, 30)
        Me.BtnExit.TabIndex = 7
        Me.BtnExit.Text = "ออก (F9)"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'Frm_seekpromotionfree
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
        Me.Name = "Frm_seekpromotionfree"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ค้นหาโปรโมชั่นของแถม"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents TxtSeek As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Promotioncode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Promotiondes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Probeginday As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Proendday As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Promotionexp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
