<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_calcreduce
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_calcreduce))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.BtnReducepercent = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Calc = New Infragistics.Win.UltraWinEditors.UltraWinCalc.UltraCalculator
        Me.BtnReducemoney = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.TxtAmount = New DevExpress.XtraEditors.CalcEdit
        CType(Me.Calc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnReducepercent
        '
        Me.BtnReducepercent.ForeColor = System.Drawing.Color.Black
        Me.BtnReducepercent.Image = CType(resources.GetObject("BtnReducepercent.Image"), System.Drawing.Image)
        Me.BtnReducepercent.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReducepercent.Location = New System.Drawing.Point(13, 426)
        Me.BtnReducepercent.Name = "BtnReducepercent"
        Me.BtnReducepercent.Size = New System.Drawing.Size(72, 56)
        Me.BtnReducepercent.TabIndex = 2
        Me.BtnReducepercent.TabStop = False
        Me.BtnReducepercent.Text = "ส่วนลด %"
        Me.BtnReducepercent.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReducepercent.UseVisualStyleBackColor = True
        '
        'Calc
        '
        Appearance1.FontData.BoldAsString = "True"
        Me.Calc.Appearance = Appearance1
        Me.Calc.Location = New System.Drawing.Point(12, 12)
        Me.Calc.Name = "Calc"
        Me.Calc.Size = New System.Drawing.Size(389, 408)
        Me.Calc.TabIndex = 1
        Me.Calc.Text = "0."
        '
        'BtnReducemoney
        '
        Me.BtnReducemoney.ForeColor = System.Drawing.Color.Black
        Me.BtnReducemoney.Image = CType(resources.GetObject("BtnReducemoney.Image"), System.Drawing.Image)
        Me.BtnReducemoney.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReducemoney.Location = New System.Drawing.Point(91, 426)
        Me.BtnReducemoney.Name = "BtnReducemoney"
        Me.BtnReducemoney.Size = New System.Drawing.Size(72, 56)
        Me.BtnReducemoney.TabIndex = 3
        Me.BtnReducemoney.TabStop = False
        Me.BtnReducemoney.Text = "ลดเป็นเงิน"
        Me.BtnReducemoney.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReducemoney.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.ForeColor = System.Drawing.Color.Black
        Me.BtnExit.Image = CType(resources.GetObject("BtnExit.Image"), System.Drawing.Image)
        Me.BtnExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExit.Location = New System.Drawing.Point(325, 426)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(76, 56)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.TabStop = False
        Me.BtnExit.Text = "ออก"
        Me.BtnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'TxtAmount
        '
        Me.TxtAmount.Location = New System.Drawing.Point(13, 12)
        Me.TxtAmount.Name = "TxtAmount"
        Me.TxtAmount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtAmount.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtAmount.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtAmount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAmount.Properties.EditFormat.FormatString = "n2"
        Me.TxtAmount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAmount.Properties.Mask.EditMask = "n2"
        Me.TxtAmount.Size = New System.Drawing.Size(122, 20)
        Me.TxtAmount.TabIndex = 0
        Me.TxtAmount.Visible = False
        '
        'Frm_calcreduce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(410, 494)
        Me.Controls.Add(Me.BtnReducepercent)
        Me.Controls.Add(Me.TxtAmount)
        Me.Controls.Add(Me.BtnReducemoney)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.Calc)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_calcreduce"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "คำนวณ"
        CType(Me.Calc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnReducepercent As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Calc As Infragistics.Win.UltraWinEditors.UltraWinCalc.UltraCalculator
    Friend WithEvents BtnReducemoney As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents TxtAmount As DevExpress.XtraEditors.CalcEdit
End Class
