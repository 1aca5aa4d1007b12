<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_promptpay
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
        Dim QrCodeGenerator1 As DevExpress.XtraPrinting.BarCode.QRCodeGenerator = New DevExpress.XtraPrinting.BarCode.QRCodeGenerator()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_promptpay))
        Me.QRCode = New DevExpress.XtraEditors.BarCodeControl()
        Me.TxtDes = New System.Windows.Forms.TextBox()
        Me.TxtMoney = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LbMoneyShow = New System.Windows.Forms.Label()
        Me.LbQRShow = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.LbCalc = New System.Windows.Forms.Label()
        Me.BtnReset = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'QRCode
        '
        Me.QRCode.AutoModule = True
        Me.QRCode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.QRCode.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.QRCode.Location = New System.Drawing.Point(217, 122)
        Me.QRCode.Name = "QRCode"
        Me.QRCode.Padding = New System.Windows.Forms.Padding(10, 2, 10, 0)
        Me.QRCode.Size = New System.Drawing.Size(332, 326)
        QrCodeGenerator1.CompactionMode = DevExpress.XtraPrinting.BarCode.QRCodeCompactionMode.Byte
        QrCodeGenerator1.Version = DevExpress.XtraPrinting.BarCode.QRCodeVersion.Version1
        Me.QRCode.Symbology = QrCodeGenerator1
        Me.QRCode.TabIndex = 2
        Me.QRCode.TabStop = False
        '
        'TxtDes
        '
        Me.TxtDes.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TxtDes.Location = New System.Drawing.Point(0, 556)
        Me.TxtDes.MaxLength = 255
        Me.TxtDes.Name = "TxtDes"
        Me.TxtDes.ReadOnly = True
        Me.TxtDes.Size = New System.Drawing.Size(770, 20)
        Me.TxtDes.TabIndex = 3
        Me.TxtDes.TabStop = False
        Me.TxtDes.Visible = False
        '
        'TxtMoney
        '
        Me.TxtMoney.Location = New System.Drawing.Point(18, 45)
        Me.TxtMoney.Name = "TxtMoney"
        Me.TxtMoney.Size = New System.Drawing.Size(135, 20)
        Me.TxtMoney.TabIndex = 0
        Me.TxtMoney.Text = "0.00"
        Me.TxtMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtMoney.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(217, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(332, 83)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'LbMoneyShow
        '
        Me.LbMoneyShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMoneyShow.ForeColor = System.Drawing.Color.Red
        Me.LbMoneyShow.Location = New System.Drawing.Point(13, 465)
        Me.LbMoneyShow.Name = "LbMoneyShow"
        Me.LbMoneyShow.Size = New System.Drawing.Size(742, 44)
        Me.LbMoneyShow.TabIndex = 5
        Me.LbMoneyShow.Text = "X,XXX,XXX.XX"
        Me.LbMoneyShow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbQRShow
        '
        Me.LbQRShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbQRShow.ForeColor = System.Drawing.Color.Blue
        Me.LbQRShow.Location = New System.Drawing.Point(12, 509)
        Me.LbQRShow.Name = "LbQRShow"
        Me.LbQRShow.Size = New System.Drawing.Size(742, 44)
        Me.LbQRShow.TabIndex = 6
        Me.LbQRShow.Text = "XXXXX"
        Me.LbQRShow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnExit
        '
        Me.BtnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnExit.Image = CType(resources.GetObject("BtnExit.Image"), System.Drawing.Image)
        Me.BtnExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExit.Location = New System.Drawing.Point(621, 77)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(122, 55)
        Me.BtnExit.TabIndex = 9
        Me.BtnExit.Text = "Exit (F9)"
        Me.BtnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'LbCalc
        '
        Me.LbCalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCalc.ForeColor = System.Drawing.Color.Red
        Me.LbCalc.Location = New System.Drawing.Point(12, 77)
        Me.LbCalc.Name = "LbCalc"
        Me.LbCalc.Size = New System.Drawing.Size(156, 31)
        Me.LbCalc.TabIndex = 10
        Me.LbCalc.Text = "XXXX"
        Me.LbCalc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbCalc.Visible = False
        '
        'BtnReset
        '
        Me.BtnReset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnReset.Image = CType(resources.GetObject("BtnReset.Image"), System.Drawing.Image)
        Me.BtnReset.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReset.Location = New System.Drawing.Point(621, 12)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(122, 55)
        Me.BtnReset.TabIndex = 11
        Me.BtnReset.Text = "Reset  (F2)"
        Me.BtnReset.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReset.UseVisualStyleBackColor = True
        '
        'Frm_promptpay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(770, 576)
        Me.Controls.Add(Me.BtnReset)
        Me.Controls.Add(Me.LbCalc)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.LbQRShow)
        Me.Controls.Add(Me.LbMoneyShow)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TxtMoney)
        Me.Controls.Add(Me.QRCode)
        Me.Controls.Add(Me.TxtDes)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_promptpay"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QR Code Promptpay : 14-11-2024"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents QRCode As DevExpress.XtraEditors.BarCodeControl
    Friend WithEvents TxtDes As System.Windows.Forms.TextBox
    Friend WithEvents TxtMoney As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LbMoneyShow As System.Windows.Forms.Label
    Friend WithEvents LbQRShow As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents LbCalc As System.Windows.Forms.Label
    Friend WithEvents BtnReset As System.Windows.Forms.Button
End Class
