<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_language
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
        Me.GridLanguage = New System.Windows.Forms.DataGridView()
        Me.ColType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.LbFile = New System.Windows.Forms.Label()
        CType(Me.GridLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridLanguage
        '
        Me.GridLanguage.AllowUserToAddRows = False
        Me.GridLanguage.AllowUserToDeleteRows = False
        Me.GridLanguage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridLanguage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridLanguage.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColType, Me.ColName, Me.ColNo, Me.ColTH, Me.ColEN, Me.ColOT})
        Me.GridLanguage.Location = New System.Drawing.Point(12, 32)
        Me.GridLanguage.Name = "GridLanguage"
        Me.GridLanguage.RowHeadersVisible = False
        Me.GridLanguage.Size = New System.Drawing.Size(860, 470)
        Me.GridLanguage.TabIndex = 0
        '
        'ColType
        '
        Me.ColType.HeaderText = "Type"
        Me.ColType.Name = "ColType"
        Me.ColType.ReadOnly = True
        Me.ColType.Width = 60
        '
        'ColName
        '
        Me.ColName.HeaderText = "Name"
        Me.ColName.Name = "ColName"
        Me.ColName.ReadOnly = True
        Me.ColName.Width = 160
        '
        'ColNo
        '
        Me.ColNo.HeaderText = "No"
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 40
        '
        'ColTH
        '
        Me.ColTH.HeaderText = "TH"
        Me.ColTH.Name = "ColTH"
        Me.ColTH.Width = 195
        '
        'ColEN
        '
        Me.ColEN.HeaderText = "EN"
        Me.ColEN.Name = "ColEN"
        Me.ColEN.Width = 195
        '
        'ColOT
        '
        Me.ColOT.HeaderText = "OT"
        Me.ColOT.Name = "ColOT"
        Me.ColOT.Width = 195
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Location = New System.Drawing.Point(666, 512)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(100, 30)
        Me.BtnSave.TabIndex = 1
        Me.BtnSave.Text = "บันทึก (F2)"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnExit.Location = New System.Drawing.Point(772, 512)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 30)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "ออก (F9)"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'LbFile
        '
        Me.LbFile.AutoSize = True
        Me.LbFile.Location = New System.Drawing.Point(12, 10)
        Me.LbFile.Name = "LbFile"
        Me.LbFile.Size = New System.Drawing.Size(23, 13)
        Me.LbFile.TabIndex = 3
        Me.LbFile.Text = "File"
        '
        'Frm_language
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 554)
        Me.Controls.Add(Me.LbFile)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GridLanguage)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_language"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "กำหนดภาษา"
        CType(Me.GridLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridLanguage As System.Windows.Forms.DataGridView
    Friend WithEvents ColType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents LbFile As System.Windows.Forms.Label
End Class
