<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_datalogin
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
        Me.LbDatabasetype = New System.Windows.Forms.Label()
        Me.ComboDatabasetype = New System.Windows.Forms.ComboBox()
        Me.LbAccessfile = New System.Windows.Forms.Label()
        Me.TxtAccessfile = New System.Windows.Forms.TextBox()
        Me.LbServer = New System.Windows.Forms.Label()
        Me.TxtServer = New System.Windows.Forms.TextBox()
        Me.LbDatabase = New System.Windows.Forms.Label()
        Me.TxtDatabase = New System.Windows.Forms.TextBox()
        Me.LbLogin = New System.Windows.Forms.Label()
        Me.TxtLogin = New System.Windows.Forms.TextBox()
        Me.LbPassword = New System.Windows.Forms.Label()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.LbConnect = New System.Windows.Forms.Label()
        Me.ComboConnect = New System.Windows.Forms.ComboBox()
        Me.LbAuth = New System.Windows.Forms.Label()
        Me.ComboAuth = New System.Windows.Forms.ComboBox()
        Me.LbVersion = New System.Windows.Forms.Label()
        Me.TxtVersion = New System.Windows.Forms.TextBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LbDatabasetype
        '
        Me.LbDatabasetype.AutoSize = True
        Me.LbDatabasetype.Location = New System.Drawing.Point(16, 23)
        Me.LbDatabasetype.Name = "LbDatabasetype"
        Me.LbDatabasetype.Size = New System.Drawing.Size(150, 13)
        Me.LbDatabasetype.TabIndex = 0
        Me.LbDatabasetype.Text = "ชนิดฐานข้อมูล"
        '
        'ComboDatabasetype
        '
        Me.ComboDatabasetype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDatabasetype.FormattingEnabled = True
        Me.ComboDatabasetype.Items.AddRange(New Object() {"0 : Microsoft Access", "1 : Microsoft SQL Server", "2 : MySQL"})
        Me.ComboDatabasetype.Location = New System.Drawing.Point(190, 20)
        Me.ComboDatabasetype.Name = "ComboDatabasetype"
        Me.ComboDatabasetype.Size = New System.Drawing.Size(240, 21)
        Me.ComboDatabasetype.TabIndex = 1
        '
        'LbAccessfile
        '
        Me.LbAccessfile.AutoSize = True
        Me.LbAccessfile.Location = New System.Drawing.Point(16, 55)
        Me.LbAccessfile.Name = "LbAccessfile"
        Me.LbAccessfile.Size = New System.Drawing.Size(150, 13)
        Me.LbAccessfile.TabIndex = 2
        Me.LbAccessfile.Text = "ไฟล์ Access"
        '
        'TxtAccessfile
        '
        Me.TxtAccessfile.Location = New System.Drawing.Point(190, 52)
        Me.TxtAccessfile.Name = "TxtAccessfile"
        Me.TxtAccessfile.Size = New System.Drawing.Size(360, 21)
        Me.TxtAccessfile.TabIndex = 3
        '
        'LbServer
        '
        Me.LbServer.AutoSize = True
        Me.LbServer.Location = New System.Drawing.Point(16, 87)
        Me.LbServer.Name = "LbServer"
        Me.LbServer.Size = New System.Drawing.Size(150, 13)
        Me.LbServer.TabIndex = 4
        Me.LbServer.Text = "ชื่อเครื่อง Server"
        '
        'TxtServer
        '
        Me.TxtServer.Location = New System.Drawing.Point(190, 84)
        Me.TxtServer.Name = "TxtServer"
        Me.TxtServer.Size = New System.Drawing.Size(240, 21)
        Me.TxtServer.TabIndex = 5
        '
        'LbDatabase
        '
        Me.LbDatabase.AutoSize = True
        Me.LbDatabase.Location = New System.Drawing.Point(16, 119)
        Me.LbDatabase.Name = "LbDatabase"
        Me.LbDatabase.Size = New System.Drawing.Size(150, 13)
        Me.LbDatabase.TabIndex = 6
        Me.LbDatabase.Text = "ชื่อฐานข้อมูล"
        '
        'TxtDatabase
        '
        Me.TxtDatabase.Location = New System.Drawing.Point(190, 116)
        Me.TxtDatabase.Name = "TxtDatabase"
        Me.TxtDatabase.Size = New System.Drawing.Size(240, 21)
        Me.TxtDatabase.TabIndex = 7
        '
        'LbLogin
        '
        Me.LbLogin.AutoSize = True
        Me.LbLogin.Location = New System.Drawing.Point(16, 151)
        Me.LbLogin.Name = "LbLogin"
        Me.LbLogin.Size = New System.Drawing.Size(150, 13)
        Me.LbLogin.TabIndex = 8
        Me.LbLogin.Text = "ชื่อผู้ใช้"
        '
        'TxtLogin
        '
        Me.TxtLogin.Location = New System.Drawing.Point(190, 148)
        Me.TxtLogin.Name = "TxtLogin"
        Me.TxtLogin.Size = New System.Drawing.Size(240, 21)
        Me.TxtLogin.TabIndex = 9
        '
        'LbPassword
        '
        Me.LbPassword.AutoSize = True
        Me.LbPassword.Location = New System.Drawing.Point(16, 183)
        Me.LbPassword.Name = "LbPassword"
        Me.LbPassword.Size = New System.Drawing.Size(150, 13)
        Me.LbPassword.TabIndex = 10
        Me.LbPassword.Text = "รหัสผ่าน"
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(190, 180)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(240, 21)
        Me.TxtPassword.TabIndex = 11
        '
        'LbConnect
        '
        Me.LbConnect.AutoSize = True
        Me.LbConnect.Location = New System.Drawing.Point(16, 215)
        Me.LbConnect.Name = "LbConnect"
        Me.LbConnect.Size = New System.Drawing.Size(150, 13)
        Me.LbConnect.TabIndex = 12
        Me.LbConnect.Text = "เชื่อมต่อฐานข้อมูล"
        '
        'ComboConnect
        '
        Me.ComboConnect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboConnect.FormattingEnabled = True
        Me.ComboConnect.Items.AddRange(New Object() {"1 : Connect", "0 : No connect"})
        Me.ComboConnect.Location = New System.Drawing.Point(190, 212)
        Me.ComboConnect.Name = "ComboConnect"
        Me.ComboConnect.Size = New System.Drawing.Size(240, 21)
        Me.ComboConnect.TabIndex = 13
        '
        'LbAuth
        '
        Me.LbAuth.AutoSize = True
        Me.LbAuth.Location = New System.Drawing.Point(16, 247)
        Me.LbAuth.Name = "LbAuth"
        Me.LbAuth.Size = New System.Drawing.Size(150, 13)
        Me.LbAuth.TabIndex = 14
        Me.LbAuth.Text = "การยืนยันตัวตน SQL Server"
        '
        'ComboAuth
        '
        Me.ComboAuth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAuth.FormattingEnabled = True
        Me.ComboAuth.Items.AddRange(New Object() {"S : SQL Server login", "W : Windows login"})
        Me.ComboAuth.Location = New System.Drawing.Point(190, 244)
        Me.ComboAuth.Name = "ComboAuth"
        Me.ComboAuth.Size = New System.Drawing.Size(240, 21)
        Me.ComboAuth.TabIndex = 15
        '
        'LbVersion
        '
        Me.LbVersion.AutoSize = True
        Me.LbVersion.Location = New System.Drawing.Point(16, 279)
        Me.LbVersion.Name = "LbVersion"
        Me.LbVersion.Size = New System.Drawing.Size(150, 13)
        Me.LbVersion.TabIndex = 16
        Me.LbVersion.Text = "รุ่นของ Server"
        '
        'TxtVersion
        '
        Me.TxtVersion.Location = New System.Drawing.Point(190, 276)
        Me.TxtVersion.Name = "TxtVersion"
        Me.TxtVersion.Size = New System.Drawing.Size(240, 21)
        Me.TxtVersion.TabIndex = 17
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(344, 316)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(100, 30)
        Me.BtnSave.TabIndex = 18
        Me.BtnSave.Text = "บันทึก (F2)"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(450, 316)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 30)
        Me.BtnExit.TabIndex = 19
        Me.BtnExit.Text = "ออก (F9)"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'Frm_datalogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 360)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.ComboDatabasetype)
        Me.Controls.Add(Me.LbDatabasetype)
        Me.Controls.Add(Me.TxtAccessfile)
        Me.Controls.Add(Me.LbAccessfile)
        Me.Controls.Add(Me.TxtServer)
        Me.Controls.Add(Me.LbServer)
        Me.Controls.Add(Me.TxtDatabase)
        Me.Controls.Add(Me.LbDatabase)
        Me.Controls.Add(Me.TxtLogin)
        Me.Controls.Add(Me.LbLogin)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.LbPassword)
        Me.Controls.Add(Me.ComboConnect)
        Me.Controls.Add(Me.LbConnect)
        Me.Controls.Add(Me.ComboAuth)
        Me.Controls.Add(Me.LbAuth)
        Me.Controls.Add(Me.TxtVersion)
        Me.Controls.Add(Me.LbVersion)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_datalogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดการเชื่อมต่อฐานข้อมูล"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbDatabasetype As System.Windows.Forms.Label
    Friend WithEvents ComboDatabasetype As System.Windows.Forms.ComboBox
    Friend WithEvents LbAccessfile As System.Windows.Forms.Label
    Friend WithEvents TxtAccessfile As System.Windows.Forms.TextBox
    Friend WithEvents LbServer As System.Windows.Forms.Label
    Friend WithEvents TxtServer As System.Windows.Forms.TextBox
    Friend WithEvents LbDatabase As System.Windows.Forms.Label
    Friend WithEvents TxtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents LbLogin As System.Windows.Forms.Label
    Friend WithEvents TxtLogin As System.Windows.Forms.TextBox
    Friend WithEvents LbPassword As System.Windows.Forms.Label
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents LbConnect As System.Windows.Forms.Label
    Friend WithEvents ComboConnect As System.Windows.Forms.ComboBox
    Friend WithEvents LbAuth As System.Windows.Forms.Label
    Friend WithEvents ComboAuth As System.Windows.Forms.ComboBox
    Friend WithEvents LbVersion As System.Windows.Forms.Label
    Friend WithEvents TxtVersion As System.Windows.Forms.TextBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
End Class
