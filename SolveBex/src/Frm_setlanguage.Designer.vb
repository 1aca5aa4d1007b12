<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_setlanguage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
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
        Me.LbLanguage = New System.Windows.Forms.Label()
        Me.RbtTH = New System.Windows.Forms.RadioButton()
        Me.RbtEN = New System.Windows.Forms.RadioButton()
        Me.RbtOT = New System.Windows.Forms.RadioButton()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LbLanguage
        '
        Me.LbLanguage.AutoSize = True
        Me.LbLanguage.Location = New System.Drawing.Point(16, 20)
        Me.LbLanguage.Name = "LbLanguage"
        Me.LbLanguage.Size = New System.Drawing.Size(150, 13)
        Me.LbLanguage.TabIndex = 0
        Me.LbLanguage.Text = "ภาษาของโปรแกรม"
        '
        'RbtTH
        '
        Me.RbtTH.AutoSize = True
        Me.RbtTH.Location = New System.Drawing.Point(40, 48)
        Me.RbtTH.Name = "RbtTH"
        Me.RbtTH.Size = New System.Drawing.Size(150, 17)
        Me.RbtTH.TabIndex = 1
        Me.RbtTH.Text = "TH : ภาษาไทย"
        Me.RbtTH.UseVisualStyleBackColor = True
        '
        'RbtEN
        '
        Me.RbtEN.AutoSize = True
        Me.RbtEN.Location = New System.Drawing.Point(40, 76)
        Me.RbtEN.Name = "RbtEN"
        Me.RbtEN.Size = New System.Drawing.Size(150, 17)
        Me.RbtEN.TabIndex = 2
        Me.RbtEN.Text = "EN : English"
        Me.RbtEN.UseVisualStyleBackColor = True
        '
        'RbtOT
        '
        Me.RbtOT.AutoSize = True
        Me.RbtOT.Location = New System.Drawing.Point(40, 104)
        Me.RbtOT.Name = "RbtOT"
        Me.RbtOT.Size = New System.Drawing.Size(150, 17)
        Me.RbtOT.TabIndex = 3
        Me.RbtOT.Text = "OT : Other"
        Me.RbtOT.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(68, 140)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(100, 30)
        Me.BtnSave.TabIndex = 4
        Me.BtnSave.Text = "บันทึก (F2)"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(174, 140)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 30)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "ออก (F9)"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'Frm_setlanguage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 186)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.RbtOT)
        Me.Controls.Add(Me.RbtEN)
        Me.Controls.Add(Me.RbtTH)
        Me.Controls.Add(Me.LbLanguage)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_setlanguage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "เลือกภาษา"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbLanguage As System.Windows.Forms.Label
    Friend WithEvents RbtTH As System.Windows.Forms.RadioButton
    Friend WithEvents RbtEN As System.Windows.Forms.RadioButton
    Friend WithEvents RbtOT As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
End Class
