<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_point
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_point))
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.BtnKey = New System.Windows.Forms.Button()
        Me.TxtRefreduce = New System.Windows.Forms.TextBox()
        Me.LbShowtext = New System.Windows.Forms.Label()
        Me.LbMoney = New System.Windows.Forms.Label()
        Me.TxtPoint = New DevExpress.XtraEditors.CalcEdit()
        Me.LbShowpoint = New System.Windows.Forms.Label()
        Me.LbCurrpoint = New System.Windows.Forms.Label()
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.TxtAmount = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtReducemoney = New DevExpress.XtraEditors.CalcEdit()
        Me.PictureBoxCoupon = New System.Windows.Forms.PictureBox()
        Me.PictureBoxPoint = New System.Windows.Forms.PictureBox()
        CType(Me.TxtPoint.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtReducemoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxCoupon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancel.Location = New System.Drawing.Point(210, 433)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(190, 55)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.Text = "ยกเลิก"
        Me.BtnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnOK.Image = CType(resources.GetObject("BtnOK.Image"), System.Drawing.Image)
        Me.BtnOK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnOK.Location = New System.Drawing.Point(12, 433)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(191, 55)
        Me.BtnOK.TabIndex = 5
        Me.BtnOK.Text = "ตกลง"
        Me.BtnOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnClear
        '
        Me.BtnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnClear.Image = CType(resources.GetObject("BtnClear.Image"), System.Drawing.Image)
        Me.BtnClear.Location = New System.Drawing.Point(313, 33)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(41, 38)
        Me.BtnClear.TabIndex = 2
        Me.BtnClear.TabStop = False
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'BtnKey
        '
        Me.BtnKey.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnKey.Image = CType(resources.GetObject("BtnKey.Image"), System.Drawing.Image)
        Me.BtnKey.Location = New System.Drawing.Point(360, 33)
        Me.BtnKey.Name = "BtnKey"
        Me.BtnKey.Size = New System.Drawing.Size(41, 38)
        Me.BtnKey.TabIndex = 3
        Me.BtnKey.TabStop = False
        Me.BtnKey.UseVisualStyleBackColor = True
        '
        'TxtRefreduce
        '
        Me.TxtRefreduce.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRefreduce.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtRefreduce.Location = New System.Drawing.Point(12, 34)
        Me.TxtRefreduce.MaxLength = 80
        Me.TxtRefreduce.Name = "TxtRefreduce"
        Me.TxtRefreduce.Size = New System.Drawing.Size(283, 35)
        Me.TxtRefreduce.TabIndex = 1
        '
        'LbShowtext
        '
        Me.LbShowtext.AutoSize = True
        Me.LbShowtext.Location = New System.Drawing.Point(9, 9)
        Me.LbShowtext.Name = "LbShowtext"
        Me.LbShowtext.Size = New System.Drawing.Size(152, 13)
        Me.LbShowtext.TabIndex = 34
        Me.LbShowtext.Text = "จน.แต้มที่ใช้ / หมายเลขคคูปอง"
        '
        'LbMoney
        '
        Me.LbMoney.AutoSize = True
        Me.LbMoney.Location = New System.Drawing.Point(9, 87)
        Me.LbMoney.Name = "LbMoney"
        Me.LbMoney.Size = New System.Drawing.Size(78, 13)
        Me.LbMoney.TabIndex = 35
        Me.LbMoney.Text = "จำนวนเงินที่ลด"
        '
        'TxtPoint
        '
        Me.TxtPoint.Location = New System.Drawing.Point(12, 35)
        Me.TxtPoint.Name = "TxtPoint"
        Me.TxtPoint.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPoint.Properties.Appearance.Options.UseFont = True
        Me.TxtPoint.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPoint.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtPoint.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPoint.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPoint.Properties.EditFormat.FormatString = "n2"
        Me.TxtPoint.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPoint.Properties.Mask.EditMask = "n2"
        Me.TxtPoint.Size = New System.Drawing.Size(283, 36)
        Me.TxtPoint.TabIndex = 0
        '
        'LbShowpoint
        '
        Me.LbShowpoint.AutoSize = True
        Me.LbShowpoint.ForeColor = System.Drawing.Color.Red
        Me.LbShowpoint.Location = New System.Drawing.Point(232, 9)
        Me.LbShowpoint.Name = "LbShowpoint"
        Me.LbShowpoint.Size = New System.Drawing.Size(88, 13)
        Me.LbShowpoint.TabIndex = 36
        Me.LbShowpoint.Text = "จน.แต้มคงเหลือ :"
        '
        'LbCurrpoint
        '
        Me.LbCurrpoint.ForeColor = System.Drawing.Color.Red
        Me.LbCurrpoint.Location = New System.Drawing.Point(326, 9)
        Me.LbCurrpoint.Name = "LbCurrpoint"
        Me.LbCurrpoint.Size = New System.Drawing.Size(75, 13)
        Me.LbCurrpoint.TabIndex = 37
        Me.LbCurrpoint.Text = "X,XXX,XXXX"
        Me.LbCurrpoint.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Location = New System.Drawing.Point(108, 87)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(53, 13)
        Me.LbArcode.TabIndex = 38
        Me.LbArcode.Text = "LbArcode"
        Me.LbArcode.Visible = False
        '
        'TxtAmount
        '
        Me.TxtAmount.Location = New System.Drawing.Point(278, 84)
        Me.TxtAmount.Name = "TxtAmount"
        Me.TxtAmount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtAmount.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtAmount.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtAmount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAmount.Properties.EditFormat.FormatString = "n2"
        Me.TxtAmount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAmount.Properties.Mask.EditMask = "n2"
        Me.TxtAmount.Size = New System.Drawing.Size(122, 20)
        Me.TxtAmount.TabIndex = 39
        Me.TxtAmount.Visible = False
        '
        'TxtReducemoney
        '
        Me.TxtReducemoney.Location = New System.Drawing.Point(12, 118)
        Me.TxtReducemoney.Name = "TxtReducemoney"
        Me.TxtReducemoney.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtReducemoney.Properties.Appearance.Options.UseFont = True
        Me.TxtReducemoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtReducemoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtReducemoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtReducemoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtReducemoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtReducemoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtReducemoney.Properties.Mask.EditMask = "n2"
        Me.TxtReducemoney.Size = New System.Drawing.Size(388, 46)
        Me.TxtReducemoney.TabIndex = 4
        '
        'PictureBoxCoupon
        '
        Me.PictureBoxCoupon.BackColor = System.Drawing.Color.White
        Me.PictureBoxCoupon.Image = CType(resources.GetObject("PictureBoxCoupon.Image"), System.Drawing.Image)
        Me.PictureBoxCoupon.Location = New System.Drawing.Point(14, 192)
        Me.PictureBoxCoupon.Name = "PictureBoxCoupon"
        Me.PictureBoxCoupon.Size = New System.Drawing.Size(386, 210)
        Me.PictureBoxCoupon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxCoupon.TabIndex = 40
        Me.PictureBoxCoupon.TabStop = False
        '
        'PictureBoxPoint
        '
        Me.PictureBoxPoint.BackColor = System.Drawing.Color.White
        Me.PictureBoxPoint.Image = CType(resources.GetObject("PictureBoxPoint.Image"), System.Drawing.Image)
        Me.PictureBoxPoint.Location = New System.Drawing.Point(14, 192)
        Me.PictureBoxPoint.Name = "PictureBoxPoint"
        Me.PictureBoxPoint.Size = New System.Drawing.Size(386, 210)
        Me.PictureBoxPoint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxPoint.TabIndex = 41
        Me.PictureBoxPoint.TabStop = False
        '
        'Frm_point
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 500)
        Me.Controls.Add(Me.PictureBoxPoint)
        Me.Controls.Add(Me.PictureBoxCoupon)
        Me.Controls.Add(Me.TxtReducemoney)
        Me.Controls.Add(Me.TxtAmount)
        Me.Controls.Add(Me.LbArcode)
        Me.Controls.Add(Me.LbCurrpoint)
        Me.Controls.Add(Me.LbShowpoint)
        Me.Controls.Add(Me.TxtPoint)
        Me.Controls.Add(Me.LbMoney)
        Me.Controls.Add(Me.LbShowtext)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.BtnKey)
        Me.Controls.Add(Me.TxtRefreduce)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_point"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ส่วนลดใช้แต้ม / คูปอง"
        CType(Me.TxtPoint.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtReducemoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxCoupon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnClear As System.Windows.Forms.Button
    Friend WithEvents BtnKey As System.Windows.Forms.Button
    Friend WithEvents TxtRefreduce As System.Windows.Forms.TextBox
    Friend WithEvents LbShowtext As System.Windows.Forms.Label
    Friend WithEvents LbMoney As System.Windows.Forms.Label
    Friend WithEvents TxtPoint As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbShowpoint As System.Windows.Forms.Label
    Friend WithEvents LbCurrpoint As System.Windows.Forms.Label
    Friend WithEvents LbArcode As System.Windows.Forms.Label
    Friend WithEvents TxtAmount As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtReducemoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents PictureBoxCoupon As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxPoint As System.Windows.Forms.PictureBox
End Class
