<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_receivedes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_receivedes))
        Me.TxtAccdays = New DevExpress.XtraEditors.DateEdit
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnOK = New System.Windows.Forms.Button
        Me.LbAccdays = New System.Windows.Forms.Label
        Me.BtnClearPart = New System.Windows.Forms.Button
        Me.BtnKeyPart = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TxtPart = New System.Windows.Forms.TextBox
        Me.LbPart = New System.Windows.Forms.Label
        Me.BtnClearAccnumber = New System.Windows.Forms.Button
        Me.BtnKeyAccnumber = New System.Windows.Forms.Button
        Me.TxtAccnumber = New System.Windows.Forms.TextBox
        Me.LbPaytype = New System.Windows.Forms.Label
        Me.LbAcccode = New System.Windows.Forms.Label
        Me.ComboAcccode = New System.Windows.Forms.ComboBox
        Me.BtnQR = New System.Windows.Forms.Button
        Me.LbTotalall = New System.Windows.Forms.Label
        Me.LbTransmoney = New System.Windows.Forms.Label
        CType(Me.TxtAccdays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAccdays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtAccdays
        '
        Me.TxtAccdays.EditValue = Nothing
        Me.TxtAccdays.Location = New System.Drawing.Point(15, 167)
        Me.TxtAccdays.Name = "TxtAccdays"
        Me.TxtAccdays.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAccdays.Properties.Appearance.Options.UseFont = True
        Me.TxtAccdays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtAccdays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtAccdays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtAccdays.Size = New System.Drawing.Size(275, 36)
        Me.TxtAccdays.TabIndex = 6
        '
        'BtnCancel
        '
        Me.BtnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancel.Location = New System.Drawing.Point(297, 288)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(281, 55)
        Me.BtnCancel.TabIndex = 8
        Me.BtnCancel.Text = "ยกเลิก"
        Me.BtnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnOK.Image = CType(resources.GetObject("BtnOK.Image"), System.Drawing.Image)
        Me.BtnOK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnOK.Location = New System.Drawing.Point(15, 289)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(276, 55)
        Me.BtnOK.TabIndex = 7
        Me.BtnOK.Text = "ตกลง"
        Me.BtnOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'LbAccdays
        '
        Me.LbAccdays.AutoSize = True
        Me.LbAccdays.Location = New System.Drawing.Point(13, 151)
        Me.LbAccdays.Name = "LbAccdays"
        Me.LbAccdays.Size = New System.Drawing.Size(39, 13)
        Me.LbAccdays.TabIndex = 147
        Me.LbAccdays.Text = "ลงวันที่"
        '
        'BtnClearPart
        '
        Me.BtnClearPart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnClearPart.Image = CType(resources.GetObject("BtnClearPart.Image"), System.Drawing.Image)
        Me.BtnClearPart.Location = New System.Drawing.Point(492, 97)
        Me.BtnClearPart.Name = "BtnClearPart"
        Me.BtnClearPart.Size = New System.Drawing.Size(41, 38)
        Me.BtnClearPart.TabIndex = 4
        Me.BtnClearPart.TabStop = False
        Me.BtnClearPart.UseVisualStyleBackColor = True
        '
        'BtnKeyPart
        '
        Me.BtnKeyPart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnKeyPart.Image = CType(resources.GetObject("BtnKeyPart.Image"), System.Drawing.Image)
        Me.BtnKeyPart.Location = New System.Drawing.Point(539, 97)
        Me.BtnKeyPart.Name = "BtnKeyPart"
        Me.BtnKeyPart.Size = New System.Drawing.Size(41, 38)
        Me.BtnKeyPart.TabIndex = 5
        Me.BtnKeyPart.TabStop = False
        Me.BtnKeyPart.UseVisualStyleBackColor = True
        '
        'TxtPart
        '
        Me.TxtPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtPart.Location = New System.Drawing.Point(16, 97)
        Me.TxtPart.MaxLength = 200
        Me.TxtPart.Name = "TxtPart"
        Me.TxtPart.Size = New System.Drawing.Size(470, 35)
        Me.TxtPart.TabIndex = 3
        '
        'LbPart
        '
        Me.LbPart.AutoSize = True
        Me.LbPart.Location = New System.Drawing.Point(12, 81)
        Me.LbPart.Name = "LbPart"
        Me.LbPart.Size = New System.Drawing.Size(61, 13)
        Me.LbPart.TabIndex = 143
        Me.LbPart.Text = "รายละเอียด"
        '
        'BtnClearAccnumber
        '
        Me.BtnClearAccnumber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnClearAccnumber.Image = CType(resources.GetObject("BtnClearAccnumber.Image"), System.Drawing.Image)
        Me.BtnClearAccnumber.Location = New System.Drawing.Point(492, 31)
        Me.BtnClearAccnumber.Name = "BtnClearAccnumber"
        Me.BtnClearAccnumber.Size = New System.Drawing.Size(41, 38)
        Me.BtnClearAccnumber.TabIndex = 1
        Me.BtnClearAccnumber.TabStop = False
        Me.BtnClearAccnumber.UseVisualStyleBackColor = True
        '
        'BtnKeyAccnumber
        '
        Me.BtnKeyAccnumber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnKeyAccnumber.Image = CType(resources.GetObject("BtnKeyAccnumber.Image"), System.Drawing.Image)
        Me.BtnKeyAccnumber.Location = New System.Drawing.Point(539, 31)
        Me.BtnKeyAccnumber.Name = "BtnKeyAccnumber"
        Me.BtnKeyAccnumber.Size = New System.Drawing.Size(41, 38)
        Me.BtnKeyAccnumber.TabIndex = 2
        Me.BtnKeyAccnumber.TabStop = False
        Me.BtnKeyAccnumber.UseVisualStyleBackColor = True
        '
        'TxtAccnumber
        '
        Me.TxtAccnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtAccnumber.Location = New System.Drawing.Point(13, 31)
        Me.TxtAccnumber.MaxLength = 80
        Me.TxtAccnumber.Name = "TxtAccnumber"
        Me.TxtAccnumber.Size = New System.Drawing.Size(470, 35)
        Me.TxtAccnumber.TabIndex = 0
        '
        'LbPaytype
        '
        Me.LbPaytype.AutoSize = True
        Me.LbPaytype.Location = New System.Drawing.Point(10, 15)
        Me.LbPaytype.Name = "LbPaytype"
        Me.LbPaytype.Size = New System.Drawing.Size(83, 13)
        Me.LbPaytype.TabIndex = 137
        Me.LbPaytype.Text = "เลขที่บัตรเครดิต"
        '
        'LbAcccode
        '
        Me.LbAcccode.AutoSize = True
        Me.LbAcccode.Location = New System.Drawing.Point(12, 220)
        Me.LbAcccode.Name = "LbAcccode"
        Me.LbAcccode.Size = New System.Drawing.Size(47, 13)
        Me.LbAcccode.TabIndex = 148
        Me.LbAcccode.Text = "เลขบัญชี"
        '
        'ComboAcccode
        '
        Me.ComboAcccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ComboAcccode.FormattingEnabled = True
        Me.ComboAcccode.Location = New System.Drawing.Point(15, 236)
        Me.ComboAcccode.Name = "ComboAcccode"
        Me.ComboAcccode.Size = New System.Drawing.Size(563, 37)
        Me.ComboAcccode.TabIndex = 149
        '
        'BtnQR
        '
        Me.BtnQR.BackColor = System.Drawing.Color.White
        Me.BtnQR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnQR.Image = CType(resources.GetObject("BtnQR.Image"), System.Drawing.Image)
        Me.BtnQR.Location = New System.Drawing.Point(492, 145)
        Me.BtnQR.Name = "BtnQR"
        Me.BtnQR.Size = New System.Drawing.Size(88, 79)
        Me.BtnQR.TabIndex = 150
        Me.BtnQR.TabStop = False
        Me.BtnQR.UseVisualStyleBackColor = False
        Me.BtnQR.Visible = False
        '
        'LbTotalall
        '
        Me.LbTotalall.AutoSize = True
        Me.LbTotalall.Location = New System.Drawing.Point(306, 178)
        Me.LbTotalall.Name = "LbTotalall"
        Me.LbTotalall.Size = New System.Drawing.Size(79, 13)
        Me.LbTotalall.TabIndex = 151
        Me.LbTotalall.Text = "X,XXX,XXX.XX"
        Me.LbTotalall.Visible = False
        '
        'LbTransmoney
        '
        Me.LbTransmoney.AutoSize = True
        Me.LbTransmoney.Location = New System.Drawing.Point(404, 178)
        Me.LbTransmoney.Name = "LbTransmoney"
        Me.LbTransmoney.Size = New System.Drawing.Size(79, 13)
        Me.LbTransmoney.TabIndex = 152
        Me.LbTransmoney.Text = "X,XXX,XXX.XX"
        Me.LbTransmoney.Visible = False
        '
        'Frm_receivedes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(591, 354)
        Me.Controls.Add(Me.LbTransmoney)
        Me.Controls.Add(Me.LbTotalall)
        Me.Controls.Add(Me.BtnQR)
        Me.Controls.Add(Me.ComboAcccode)
        Me.Controls.Add(Me.LbAcccode)
        Me.Controls.Add(Me.TxtAccdays)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.LbAccdays)
        Me.Controls.Add(Me.BtnClearPart)
        Me.Controls.Add(Me.BtnKeyPart)
        Me.Controls.Add(Me.TxtPart)
        Me.Controls.Add(Me.LbPart)
        Me.Controls.Add(Me.BtnClearAccnumber)
        Me.Controls.Add(Me.BtnKeyAccnumber)
        Me.Controls.Add(Me.TxtAccnumber)
        Me.Controls.Add(Me.LbPaytype)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_receivedes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รายละเอียดการรับเงิน"
        CType(Me.TxtAccdays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAccdays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtAccdays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents LbAccdays As System.Windows.Forms.Label
    Friend WithEvents BtnClearPart As System.Windows.Forms.Button
    Friend WithEvents BtnKeyPart As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtPart As System.Windows.Forms.TextBox
    Friend WithEvents LbPart As System.Windows.Forms.Label
    Friend WithEvents BtnClearAccnumber As System.Windows.Forms.Button
    Friend WithEvents BtnKeyAccnumber As System.Windows.Forms.Button
    Friend WithEvents TxtAccnumber As System.Windows.Forms.TextBox
    Friend WithEvents LbPaytype As System.Windows.Forms.Label
    Friend WithEvents LbAcccode As System.Windows.Forms.Label
    Friend WithEvents ComboAcccode As System.Windows.Forms.ComboBox
    Friend WithEvents BtnQR As System.Windows.Forms.Button
    Friend WithEvents LbTotalall As System.Windows.Forms.Label
    Friend WithEvents LbTransmoney As System.Windows.Forms.Label
End Class
