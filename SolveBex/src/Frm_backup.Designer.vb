<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_backup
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
        Me.LbBackupfile = New System.Windows.Forms.Label()
        Me.TxtBackupfile = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.BtnBackup = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'LbBackupfile
        '
        Me.LbBackupfile.AutoSize = True
        Me.LbBackupfile.Location = New System.Drawing.Point(16, 23)
        Me.LbBackupfile.Name = "LbBackupfile"
        Me.LbBackupfile.Size = New System.Drawing.Size(100, 13)
        Me.LbBackupfile.TabIndex = 0
        Me.LbBackupfile.Text = "ไฟล์สำรองข้อมูล"
        '
        'TxtBackupfile
        '
        Me.TxtBackupfile.Location = New System.Drawing.Point(120, 20)
        Me.TxtBackupfile.Name = "TxtBackupfile"
        Me.TxtBackupfile.Size = New System.Drawing.Size(390, 21)
        Me.TxtBackupfile.TabIndex = 1
        '
        'BtnSeek
        '
        Me.BtnSeek.Location = New System.Drawing.Point(516, 19)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(34, 23)
        Me.BtnSeek.TabIndex = 2
        Me.BtnSeek.Text = "..."
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'BtnBackup
        '
        Me.BtnBackup.Location = New System.Drawing.Point(344, 60)
        Me.BtnBackup.Name = "BtnBackup"
        Me.BtnBackup.Size = New System.Drawing.Size(100, 30)
        Me.BtnBackup.TabIndex = 3
        Me.BtnBackup.Text = "สำรองข้อมูล (F2)"
        Me.BtnBackup.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(450, 60)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 30)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "ออก (F9)"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.Filter = "Backup file (*.bak;*.mdb)|*.bak;*.mdb|All files (*.*)|*.*"
        '
        'Frm_backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 106)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnBackup)
        Me.Controls.Add(Me.BtnSeek)
        Me.Controls.Add(Me.TxtBackupfile)
        Me.Controls.Add(Me.LbBackupfile)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_backup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "สำรองข้อมูล"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbBackupfile As System.Windows.Forms.Label
    Friend WithEvents TxtBackupfile As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents BtnBackup As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
End Class
