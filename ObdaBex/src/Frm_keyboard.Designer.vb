<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_keyboard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_keyboard))
        Me.BtnLang = New System.Windows.Forms.Button()
        Me.Btn1 = New System.Windows.Forms.Button()
        Me.Btn2 = New System.Windows.Forms.Button()
        Me.Btn3 = New System.Windows.Forms.Button()
        Me.Btn6 = New System.Windows.Forms.Button()
        Me.Btn5 = New System.Windows.Forms.Button()
        Me.Btn4 = New System.Windows.Forms.Button()
        Me.Btn7 = New System.Windows.Forms.Button()
        Me.Btn0 = New System.Windows.Forms.Button()
        Me.Btn9 = New System.Windows.Forms.Button()
        Me.Btn8 = New System.Windows.Forms.Button()
        Me.BtnMinus = New System.Windows.Forms.Button()
        Me.BtnEqual = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnS3 = New System.Windows.Forms.Button()
        Me.BtnS2 = New System.Windows.Forms.Button()
        Me.BtnS1 = New System.Windows.Forms.Button()
        Me.BtnP = New System.Windows.Forms.Button()
        Me.BtnO = New System.Windows.Forms.Button()
        Me.BtnI = New System.Windows.Forms.Button()
        Me.BtnU = New System.Windows.Forms.Button()
        Me.BtnY = New System.Windows.Forms.Button()
        Me.BtnT = New System.Windows.Forms.Button()
        Me.BtnR = New System.Windows.Forms.Button()
        Me.BtnE = New System.Windows.Forms.Button()
        Me.BtnW = New System.Windows.Forms.Button()
        Me.BtnQ = New System.Windows.Forms.Button()
        Me.BtnS5 = New System.Windows.Forms.Button()
        Me.BtnS4 = New System.Windows.Forms.Button()
        Me.BtnL = New System.Windows.Forms.Button()
        Me.BtnK = New System.Windows.Forms.Button()
        Me.BtnJ = New System.Windows.Forms.Button()
        Me.BtnH = New System.Windows.Forms.Button()
        Me.BtnG = New System.Windows.Forms.Button()
        Me.BtnF = New System.Windows.Forms.Button()
        Me.BtnD = New System.Windows.Forms.Button()
        Me.BtnS = New System.Windows.Forms.Button()
        Me.BtnA = New System.Windows.Forms.Button()
        Me.TxtShow = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnS8 = New System.Windows.Forms.Button()
        Me.BtnS7 = New System.Windows.Forms.Button()
        Me.BtnS6 = New System.Windows.Forms.Button()
        Me.BtnM = New System.Windows.Forms.Button()
        Me.BtnN = New System.Windows.Forms.Button()
        Me.BtnB = New System.Windows.Forms.Button()
        Me.BtnV = New System.Windows.Forms.Button()
        Me.BtnC = New System.Windows.Forms.Button()
        Me.BtnX = New System.Windows.Forms.Button()
        Me.BtnZ = New System.Windows.Forms.Button()
        Me.BtnShiftR = New System.Windows.Forms.Button()
        Me.BtnShiftL = New System.Windows.Forms.Button()
        Me.BtnSpace = New System.Windows.Forms.Button()
        Me.BtnCap = New System.Windows.Forms.Button()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnLang
        '
        Me.BtnLang.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnLang.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnLang.ForeColor = System.Drawing.Color.White
        Me.BtnLang.Location = New System.Drawing.Point(12, 9)
        Me.BtnLang.Name = "BtnLang"
        Me.BtnLang.Size = New System.Drawing.Size(106, 47)
        Me.BtnLang.TabIndex = 0
        Me.BtnLang.TabStop = False
        Me.BtnLang.Text = "EN"
        Me.BtnLang.UseVisualStyleBackColor = False
        '
        'Btn1
        '
        Me.Btn1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn1.ForeColor = System.Drawing.Color.White
        Me.Btn1.Location = New System.Drawing.Point(12, 65)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(51, 47)
        Me.Btn1.TabIndex = 1
        Me.Btn1.TabStop = False
        Me.Btn1.Text = "1"
        Me.Btn1.UseVisualStyleBackColor = False
        '
        'Btn2
        '
        Me.Btn2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn2.ForeColor = System.Drawing.Color.White
        Me.Btn2.Location = New System.Drawing.Point(69, 65)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(51, 47)
        Me.Btn2.TabIndex = 2
        Me.Btn2.TabStop = False
        Me.Btn2.Text = "2"
        Me.Btn2.UseVisualStyleBackColor = False
        '
        'Btn3
        '
        Me.Btn3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn3.ForeColor = System.Drawing.Color.White
        Me.Btn3.Location = New System.Drawing.Point(126, 65)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Size = New System.Drawing.Size(51, 47)
        Me.Btn3.TabIndex = 3
        Me.Btn3.TabStop = False
        Me.Btn3.Text = "3"
        Me.Btn3.UseVisualStyleBackColor = False
        '
        'Btn6
        '
        Me.Btn6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn6.ForeColor = System.Drawing.Color.White
        Me.Btn6.Location = New System.Drawing.Point(297, 65)
        Me.Btn6.Name = "Btn6"
        Me.Btn6.Size = New System.Drawing.Size(51, 47)
        Me.Btn6.TabIndex = 6
        Me.Btn6.TabStop = False
        Me.Btn6.Text = "6"
        Me.Btn6.UseVisualStyleBackColor = False
        '
        'Btn5
        '
        Me.Btn5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn5.ForeColor = System.Drawing.Color.White
        Me.Btn5.Location = New System.Drawing.Point(240, 65)
        Me.Btn5.Name = "Btn5"
        Me.Btn5.Size = New System.Drawing.Size(51, 47)
        Me.Btn5.TabIndex = 5
        Me.Btn5.TabStop = False
        Me.Btn5.Text = "5"
        Me.Btn5.UseVisualStyleBackColor = False
        '
        'Btn4
        '
        Me.Btn4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn4.ForeColor = System.Drawing.Color.White
        Me.Btn4.Location = New System.Drawing.Point(183, 65)
        Me.Btn4.Name = "Btn4"
        Me.Btn4.Size = New System.Drawing.Size(51, 47)
        Me.Btn4.TabIndex = 4
        Me.Btn4.TabStop = False
        Me.Btn4.Text = "4"
        Me.Btn4.UseVisualStyleBackColor = False
        '
        'Btn7
        '
        Me.Btn7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn7.ForeColor = System.Drawing.Color.White
        Me.Btn7.Location = New System.Drawing.Point(354, 65)
        Me.Btn7.Name = "Btn7"
        Me.Btn7.Size = New System.Drawing.Size(51, 47)
        Me.Btn7.TabIndex = 7
        Me.Btn7.TabStop = False
        Me.Btn7.Text = "7"
        Me.Btn7.UseVisualStyleBackColor = False
        '
        'Btn0
        '
        Me.Btn0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn0.ForeColor = System.Drawing.Color.White
        Me.Btn0.Location = New System.Drawing.Point(525, 65)
        Me.Btn0.Name = "Btn0"
        Me.Btn0.Size = New System.Drawing.Size(51, 47)
        Me.Btn0.TabIndex = 10
        Me.Btn0.TabStop = False
        Me.Btn0.Text = "0"
        Me.Btn0.UseVisualStyleBackColor = False
        '
        'Btn9
        '
        Me.Btn9.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn9.ForeColor = System.Drawing.Color.White
        Me.Btn9.Location = New System.Drawing.Point(468, 65)
        Me.Btn9.Name = "Btn9"
        Me.Btn9.Size = New System.Drawing.Size(51, 47)
        Me.Btn9.TabIndex = 9
        Me.Btn9.TabStop = False
        Me.Btn9.Text = "9"
        Me.Btn9.UseVisualStyleBackColor = False
        '
        'Btn8
        '
        Me.Btn8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Btn8.ForeColor = System.Drawing.Color.White
        Me.Btn8.Location = New System.Drawing.Point(411, 65)
        Me.Btn8.Name = "Btn8"
        Me.Btn8.Size = New System.Drawing.Size(51, 47)
        Me.Btn8.TabIndex = 8
        Me.Btn8.TabStop = False
        Me.Btn8.Text = "8"
        Me.Btn8.UseVisualStyleBackColor = False
        '
        'BtnMinus
        '
        Me.BtnMinus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnMinus.ForeColor = System.Drawing.Color.White
        Me.BtnMinus.Location = New System.Drawing.Point(582, 65)
        Me.BtnMinus.Name = "BtnMinus"
        Me.BtnMinus.Size = New System.Drawing.Size(51, 47)
        Me.BtnMinus.TabIndex = 11
        Me.BtnMinus.TabStop = False
        Me.BtnMinus.Text = "-"
        Me.BtnMinus.UseVisualStyleBackColor = False
        '
        'BtnEqual
        '
        Me.BtnEqual.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnEqual.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnEqual.ForeColor = System.Drawing.Color.White
        Me.BtnEqual.Location = New System.Drawing.Point(639, 65)
        Me.BtnEqual.Name = "BtnEqual"
        Me.BtnEqual.Size = New System.Drawing.Size(51, 47)
        Me.BtnEqual.TabIndex = 12
        Me.BtnEqual.TabStop = False
        Me.BtnEqual.Text = "="
        Me.BtnEqual.UseVisualStyleBackColor = False
        '
        'BtnBack
        '
        Me.BtnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnBack.ForeColor = System.Drawing.Color.White
        Me.BtnBack.Location = New System.Drawing.Point(696, 65)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(84, 47)
        Me.BtnBack.TabIndex = 13
        Me.BtnBack.TabStop = False
        Me.BtnBack.Text = "Back"
        Me.BtnBack.UseVisualStyleBackColor = False
        '
        'BtnS3
        '
        Me.BtnS3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnS3.ForeColor = System.Drawing.Color.White
        Me.BtnS3.Location = New System.Drawing.Point(725, 118)
        Me.BtnS3.Name = "BtnS3"
        Me.BtnS3.Size = New System.Drawing.Size(55, 47)
        Me.BtnS3.TabIndex = 26
        Me.BtnS3.TabStop = False
        Me.BtnS3.Text = "\"
        Me.BtnS3.UseVisualStyleBackColor = False
        '
        'BtnS2
        '
        Me.BtnS2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnS2.ForeColor = System.Drawing.Color.White
        Me.BtnS2.Location = New System.Drawing.Point(668, 118)
        Me.BtnS2.Name = "BtnS2"
        Me.BtnS2.Size = New System.Drawing.Size(51, 47)
        Me.BtnS2.TabIndex = 25
        Me.BtnS2.TabStop = False
        Me.BtnS2.Text = "]"
        Me.BtnS2.UseVisualStyleBackColor = False
        '
        'BtnS1
        '
        Me.BtnS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnS1.ForeColor = System.Drawing.Color.White
        Me.BtnS1.Location = New System.Drawing.Point(611, 118)
        Me.BtnS1.Name = "BtnS1"
        Me.BtnS1.Size = New System.Drawing.Size(51, 47)
        Me.BtnS1.TabIndex = 24
        Me.BtnS1.TabStop = False
        Me.BtnS1.Text = "["
        Me.BtnS1.UseVisualStyleBackColor = False
        '
        'BtnP
        '
        Me.BtnP.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnP.ForeColor = System.Drawing.Color.White
        Me.BtnP.Location = New System.Drawing.Point(554, 118)
        Me.BtnP.Name = "BtnP"
        Me.BtnP.Size = New System.Drawing.Size(51, 47)
        Me.BtnP.TabIndex = 23
        Me.BtnP.TabStop = False
        Me.BtnP.Text = "P"
        Me.BtnP.UseVisualStyleBackColor = False
        '
        'BtnO
        '
        Me.BtnO.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnO.ForeColor = System.Drawing.Color.White
        Me.BtnO.Location = New System.Drawing.Point(497, 118)
        Me.BtnO.Name = "BtnO"
        Me.BtnO.Size = New System.Drawing.Size(51, 47)
        Me.BtnO.TabIndex = 22
        Me.BtnO.TabStop = False
        Me.BtnO.Text = "O"
        Me.BtnO.UseVisualStyleBackColor = False
        '
        'BtnI
        '
        Me.BtnI.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnI.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnI.ForeColor = System.Drawing.Color.White
        Me.BtnI.Location = New System.Drawing.Point(440, 118)
        Me.BtnI.Name = "BtnI"
        Me.BtnI.Size = New System.Drawing.Size(51, 47)
        Me.BtnI.TabIndex = 21
        Me.BtnI.TabStop = False
        Me.BtnI.Text = "I"
        Me.BtnI.UseVisualStyleBackColor = False
        '
        'BtnU
        '
        Me.BtnU.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnU.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnU.ForeColor = System.Drawing.Color.White
        Me.BtnU.Location = New System.Drawing.Point(383, 118)
        Me.BtnU.Name = "BtnU"
        Me.BtnU.Size = New System.Drawing.Size(51, 47)
        Me.BtnU.TabIndex = 20
        Me.BtnU.TabStop = False
        Me.BtnU.Text = "U"
        Me.BtnU.UseVisualStyleBackColor = False
        '
        'BtnY
        '
        Me.BtnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnY.ForeColor = System.Drawing.Color.White
        Me.BtnY.Location = New System.Drawing.Point(326, 118)
        Me.BtnY.Name = "BtnY"
        Me.BtnY.Size = New System.Drawing.Size(51, 47)
        Me.BtnY.TabIndex = 19
        Me.BtnY.TabStop = False
        Me.BtnY.Text = "Y"
        Me.BtnY.UseVisualStyleBackColor = False
        '
        'BtnT
        '
        Me.BtnT.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnT.ForeColor = System.Drawing.Color.White
        Me.BtnT.Location = New System.Drawing.Point(269, 118)
        Me.BtnT.Name = "BtnT"
        Me.BtnT.Size = New System.Drawing.Size(51, 47)
        Me.BtnT.TabIndex = 18
        Me.BtnT.TabStop = False
        Me.BtnT.Text = "T"
        Me.BtnT.UseVisualStyleBackColor = False
        '
        'BtnR
        '
        Me.BtnR.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnR.ForeColor = System.Drawing.Color.White
        Me.BtnR.Location = New System.Drawing.Point(212, 118)
        Me.BtnR.Name = "BtnR"
        Me.BtnR.Size = New System.Drawing.Size(51, 47)
        Me.BtnR.TabIndex = 17
        Me.BtnR.TabStop = False
        Me.BtnR.Text = "R"
        Me.BtnR.UseVisualStyleBackColor = False
        '
        'BtnE
        '
        Me.BtnE.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnE.ForeColor = System.Drawing.Color.White
        Me.BtnE.Location = New System.Drawing.Point(155, 118)
        Me.BtnE.Name = "BtnE"
        Me.BtnE.Size = New System.Drawing.Size(51, 47)
        Me.BtnE.TabIndex = 16
        Me.BtnE.TabStop = False
        Me.BtnE.Text = "E"
        Me.BtnE.UseVisualStyleBackColor = False
        '
        'BtnW
        '
        Me.BtnW.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnW.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnW.ForeColor = System.Drawing.Color.White
        Me.BtnW.Location = New System.Drawing.Point(98, 118)
        Me.BtnW.Name = "BtnW"
        Me.BtnW.Size = New System.Drawing.Size(51, 47)
        Me.BtnW.TabIndex = 15
        Me.BtnW.TabStop = False
        Me.BtnW.Text = "W"
        Me.BtnW.UseVisualStyleBackColor = False
        '
        'BtnQ
        '
        Me.BtnQ.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnQ.ForeColor = System.Drawing.Color.White
        Me.BtnQ.Location = New System.Drawing.Point(12, 118)
        Me.BtnQ.Name = "BtnQ"
        Me.BtnQ.Size = New System.Drawing.Size(80, 47)
        Me.BtnQ.TabIndex = 14
        Me.BtnQ.TabStop = False
        Me.BtnQ.Text = "Q"
        Me.BtnQ.UseVisualStyleBackColor = False
        '
        'BtnS5
        '
        Me.BtnS5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnS5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnS5.ForeColor = System.Drawing.Color.White
        Me.BtnS5.Location = New System.Drawing.Point(639, 171)
        Me.BtnS5.Name = "BtnS5"
        Me.BtnS5.Size = New System.Drawing.Size(51, 47)
        Me.BtnS5.TabIndex = 37
        Me.BtnS5.TabStop = False
        Me.BtnS5.Text = "'"
        Me.BtnS5.UseVisualStyleBackColor = False
        '
        'BtnS4
        '
        Me.BtnS4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnS4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnS4.ForeColor = System.Drawing.Color.White
        Me.BtnS4.Location = New System.Drawing.Point(582, 171)
        Me.BtnS4.Name = "BtnS4"
        Me.BtnS4.Size = New System.Drawing.Size(51, 47)
        Me.BtnS4.TabIndex = 36
        Me.BtnS4.TabStop = False
        Me.BtnS4.Text = ";"
        Me.BtnS4.UseVisualStyleBackColor = False
        '
        'BtnL
        '
        Me.BtnL.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnL.ForeColor = System.Drawing.Color.White
        Me.BtnL.Location = New System.Drawing.Point(525, 171)
        Me.BtnL.Name = "BtnL"
        Me.BtnL.Size = New System.Drawing.Size(51, 47)
        Me.BtnL.TabIndex = 35
        Me.BtnL.TabStop = False
        Me.BtnL.Text = "L"
        Me.BtnL.UseVisualStyleBackColor = False
        '
        'BtnK
        '
        Me.BtnK.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnK.ForeColor = System.Drawing.Color.White
        Me.BtnK.Location = New System.Drawing.Point(468, 171)
        Me.BtnK.Name = "BtnK"
        Me.BtnK.Size = New System.Drawing.Size(51, 47)
        Me.BtnK.TabIndex = 34
        Me.BtnK.TabStop = False
        Me.BtnK.Text = "K"
        Me.BtnK.UseVisualStyleBackColor = False
        '
        'BtnJ
        '
        Me.BtnJ.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnJ.ForeColor = System.Drawing.Color.White
        Me.BtnJ.Location = New System.Drawing.Point(411, 171)
        Me.BtnJ.Name = "BtnJ"
        Me.BtnJ.Size = New System.Drawing.Size(51, 47)
        Me.BtnJ.TabIndex = 33
        Me.BtnJ.TabStop = False
        Me.BtnJ.Text = "J"
        Me.BtnJ.UseVisualStyleBackColor = False
        '
        'BtnH
        '
        Me.BtnH.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnH.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnH.ForeColor = System.Drawing.Color.White
        Me.BtnH.Location = New System.Drawing.Point(354, 171)
        Me.BtnH.Name = "BtnH"
        Me.BtnH.Size = New System.Drawing.Size(51, 47)
        Me.BtnH.TabIndex = 32
        Me.BtnH.TabStop = False
        Me.BtnH.Text = "H"
        Me.BtnH.UseVisualStyleBackColor = False
        '
        'BtnG
        '
        Me.BtnG.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnG.ForeColor = System.Drawing.Color.White
        Me.BtnG.Location = New System.Drawing.Point(297, 171)
        Me.BtnG.Name = "BtnG"
        Me.BtnG.Size = New System.Drawing.Size(51, 47)
        Me.BtnG.TabIndex = 31
        Me.BtnG.TabStop = False
        Me.BtnG.Text = "G"
        Me.BtnG.UseVisualStyleBackColor = False
        '
        'BtnF
        '
        Me.BtnF.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnF.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnF.ForeColor = System.Drawing.Color.White
        Me.BtnF.Location = New System.Drawing.Point(240, 171)
        Me.BtnF.Name = "BtnF"
        Me.BtnF.Size = New System.Drawing.Size(51, 47)
        Me.BtnF.TabIndex = 30
        Me.BtnF.TabStop = False
        Me.BtnF.Text = "F"
        Me.BtnF.UseVisualStyleBackColor = False
        '
        'BtnD
        '
        Me.BtnD.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnD.ForeColor = System.Drawing.Color.White
        Me.BtnD.Location = New System.Drawing.Point(183, 171)
        Me.BtnD.Name = "BtnD"
        Me.BtnD.Size = New System.Drawing.Size(51, 47)
        Me.BtnD.TabIndex = 29
        Me.BtnD.TabStop = False
        Me.BtnD.Text = "D"
        Me.BtnD.UseVisualStyleBackColor = False
        '
        'BtnS
        '
        Me.BtnS.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnS.ForeColor = System.Drawing.Color.White
        Me.BtnS.Location = New System.Drawing.Point(126, 171)
        Me.BtnS.Name = "BtnS"
        Me.BtnS.Size = New System.Drawing.Size(51, 47)
        Me.BtnS.TabIndex = 28
        Me.BtnS.TabStop = False
        Me.BtnS.Text = "S"
        Me.BtnS.UseVisualStyleBackColor = False
        '
        'BtnA
        '
        Me.BtnA.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnA.ForeColor = System.Drawing.Color.White
        Me.BtnA.Location = New System.Drawing.Point(69, 171)
        Me.BtnA.Name = "BtnA"
        Me.BtnA.Size = New System.Drawing.Size(51, 47)
        Me.BtnA.TabIndex = 27
        Me.BtnA.TabStop = False
        Me.BtnA.Text = "A"
        Me.BtnA.UseVisualStyleBackColor = False
        '
        'TxtShow
        '
        Me.TxtShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtShow.ForeColor = System.Drawing.Color.Black
        Me.TxtShow.Location = New System.Drawing.Point(126, 12)
        Me.TxtShow.Name = "TxtShow"
        Me.TxtShow.Size = New System.Drawing.Size(564, 40)
        Me.TxtShow.TabIndex = 40
        '
        'BtnOK
        '
        Me.BtnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnOK.ForeColor = System.Drawing.Color.White
        Me.BtnOK.Location = New System.Drawing.Point(696, 171)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(84, 47)
        Me.BtnOK.TabIndex = 41
        Me.BtnOK.TabStop = False
        Me.BtnOK.Text = "Enter"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'BtnS8
        '
        Me.BtnS8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnS8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnS8.ForeColor = System.Drawing.Color.White
        Me.BtnS8.Location = New System.Drawing.Point(611, 224)
        Me.BtnS8.Name = "BtnS8"
        Me.BtnS8.Size = New System.Drawing.Size(51, 47)
        Me.BtnS8.TabIndex = 51
        Me.BtnS8.TabStop = False
        Me.BtnS8.Text = "/"
        Me.BtnS8.UseVisualStyleBackColor = False
        '
        'BtnS7
        '
        Me.BtnS7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnS7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnS7.ForeColor = System.Drawing.Color.White
        Me.BtnS7.Location = New System.Drawing.Point(554, 224)
        Me.BtnS7.Name = "BtnS7"
        Me.BtnS7.Size = New System.Drawing.Size(51, 47)
        Me.BtnS7.TabIndex = 50
        Me.BtnS7.TabStop = False
        Me.BtnS7.Text = "."
        Me.BtnS7.UseVisualStyleBackColor = False
        '
        'BtnS6
        '
        Me.BtnS6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnS6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnS6.ForeColor = System.Drawing.Color.White
        Me.BtnS6.Location = New System.Drawing.Point(497, 224)
        Me.BtnS6.Name = "BtnS6"
        Me.BtnS6.Size = New System.Drawing.Size(51, 47)
        Me.BtnS6.TabIndex = 49
        Me.BtnS6.TabStop = False
        Me.BtnS6.Text = ","
        Me.BtnS6.UseVisualStyleBackColor = False
        '
        'BtnM
        '
        Me.BtnM.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnM.ForeColor = System.Drawing.Color.White
        Me.BtnM.Location = New System.Drawing.Point(440, 224)
        Me.BtnM.Name = "BtnM"
        Me.BtnM.Size = New System.Drawing.Size(51, 47)
        Me.BtnM.TabIndex = 48
        Me.BtnM.TabStop = False
        Me.BtnM.Text = "M"
        Me.BtnM.UseVisualStyleBackColor = False
        '
        'BtnN
        '
        Me.BtnN.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnN.ForeColor = System.Drawing.Color.White
        Me.BtnN.Location = New System.Drawing.Point(383, 224)
        Me.BtnN.Name = "BtnN"
        Me.BtnN.Size = New System.Drawing.Size(51, 47)
        Me.BtnN.TabIndex = 47
        Me.BtnN.TabStop = False
        Me.BtnN.Text = "N"
        Me.BtnN.UseVisualStyleBackColor = False
        '
        'BtnB
        '
        Me.BtnB.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnB.ForeColor = System.Drawing.Color.White
        Me.BtnB.Location = New System.Drawing.Point(326, 224)
        Me.BtnB.Name = "BtnB"
        Me.BtnB.Size = New System.Drawing.Size(51, 47)
        Me.BtnB.TabIndex = 46
        Me.BtnB.TabStop = False
        Me.BtnB.Text = "B"
        Me.BtnB.UseVisualStyleBackColor = False
        '
        'BtnV
        '
        Me.BtnV.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnV.ForeColor = System.Drawing.Color.White
        Me.BtnV.Location = New System.Drawing.Point(269, 224)
        Me.BtnV.Name = "BtnV"
        Me.BtnV.Size = New System.Drawing.Size(51, 47)
        Me.BtnV.TabIndex = 45
        Me.BtnV.TabStop = False
        Me.BtnV.Text = "V"
        Me.BtnV.UseVisualStyleBackColor = False
        '
        'BtnC
        '
        Me.BtnC.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnC.ForeColor = System.Drawing.Color.White
        Me.BtnC.Location = New System.Drawing.Point(212, 224)
        Me.BtnC.Name = "BtnC"
        Me.BtnC.Size = New System.Drawing.Size(51, 47)
        Me.BtnC.TabIndex = 44
        Me.BtnC.TabStop = False
        Me.BtnC.Text = "C"
        Me.BtnC.UseVisualStyleBackColor = False
        '
        'BtnX
        '
        Me.BtnX.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnX.ForeColor = System.Drawing.Color.White
        Me.BtnX.Location = New System.Drawing.Point(155, 224)
        Me.BtnX.Name = "BtnX"
        Me.BtnX.Size = New System.Drawing.Size(51, 47)
        Me.BtnX.TabIndex = 43
        Me.BtnX.TabStop = False
        Me.BtnX.Text = "X"
        Me.BtnX.UseVisualStyleBackColor = False
        '
        'BtnZ
        '
        Me.BtnZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnZ.ForeColor = System.Drawing.Color.White
        Me.BtnZ.Location = New System.Drawing.Point(98, 224)
        Me.BtnZ.Name = "BtnZ"
        Me.BtnZ.Size = New System.Drawing.Size(51, 47)
        Me.BtnZ.TabIndex = 42
        Me.BtnZ.TabStop = False
        Me.BtnZ.Text = "Z"
        Me.BtnZ.UseVisualStyleBackColor = False
        '
        'BtnShiftR
        '
        Me.BtnShiftR.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnShiftR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnShiftR.ForeColor = System.Drawing.Color.White
        Me.BtnShiftR.Location = New System.Drawing.Point(668, 224)
        Me.BtnShiftR.Name = "BtnShiftR"
        Me.BtnShiftR.Size = New System.Drawing.Size(112, 47)
        Me.BtnShiftR.TabIndex = 54
        Me.BtnShiftR.TabStop = False
        Me.BtnShiftR.Text = "Shift"
        Me.BtnShiftR.UseVisualStyleBackColor = False
        '
        'BtnShiftL
        '
        Me.BtnShiftL.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnShiftL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnShiftL.ForeColor = System.Drawing.Color.White
        Me.BtnShiftL.Location = New System.Drawing.Point(12, 224)
        Me.BtnShiftL.Name = "BtnShiftL"
        Me.BtnShiftL.Size = New System.Drawing.Size(84, 47)
        Me.BtnShiftL.TabIndex = 55
        Me.BtnShiftL.TabStop = False
        Me.BtnShiftL.Text = "Shift"
        Me.BtnShiftL.UseVisualStyleBackColor = False
        '
        'BtnSpace
        '
        Me.BtnSpace.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSpace.ForeColor = System.Drawing.Color.White
        Me.BtnSpace.Location = New System.Drawing.Point(12, 277)
        Me.BtnSpace.Name = "BtnSpace"
        Me.BtnSpace.Size = New System.Drawing.Size(768, 47)
        Me.BtnSpace.TabIndex = 57
        Me.BtnSpace.TabStop = False
        Me.BtnSpace.Text = "Space bar"
        Me.BtnSpace.UseVisualStyleBackColor = False
        '
        'BtnCap
        '
        Me.BtnCap.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnCap.ForeColor = System.Drawing.Color.White
        Me.BtnCap.Location = New System.Drawing.Point(12, 171)
        Me.BtnCap.Name = "BtnCap"
        Me.BtnCap.Size = New System.Drawing.Size(51, 47)
        Me.BtnCap.TabIndex = 58
        Me.BtnCap.TabStop = False
        Me.BtnCap.Text = "Cap"
        Me.BtnCap.UseVisualStyleBackColor = False
        '
        'BtnClear
        '
        Me.BtnClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnClear.ForeColor = System.Drawing.Color.White
        Me.BtnClear.Location = New System.Drawing.Point(696, 9)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(84, 47)
        Me.BtnClear.TabIndex = 56
        Me.BtnClear.TabStop = False
        Me.BtnClear.Text = "Clear"
        Me.BtnClear.UseVisualStyleBackColor = False
        '
        'Frm_keyboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(790, 330)
        Me.Controls.Add(Me.BtnCap)
        Me.Controls.Add(Me.BtnSpace)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.BtnShiftL)
        Me.Controls.Add(Me.BtnShiftR)
        Me.Controls.Add(Me.BtnS8)
        Me.Controls.Add(Me.BtnS7)
        Me.Controls.Add(Me.BtnS6)
        Me.Controls.Add(Me.BtnM)
        Me.Controls.Add(Me.BtnN)
        Me.Controls.Add(Me.BtnB)
        Me.Controls.Add(Me.BtnV)
        Me.Controls.Add(Me.BtnC)
        Me.Controls.Add(Me.BtnX)
        Me.Controls.Add(Me.BtnZ)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TxtShow)
        Me.Controls.Add(Me.BtnS5)
        Me.Controls.Add(Me.BtnS4)
        Me.Controls.Add(Me.BtnL)
        Me.Controls.Add(Me.BtnK)
        Me.Controls.Add(Me.BtnJ)
        Me.Controls.Add(Me.BtnH)
        Me.Controls.Add(Me.BtnG)
        Me.Controls.Add(Me.BtnF)
        Me.Controls.Add(Me.BtnD)
        Me.Controls.Add(Me.BtnS)
        Me.Controls.Add(Me.BtnA)
        Me.Controls.Add(Me.BtnS3)
        Me.Controls.Add(Me.BtnS2)
        Me.Controls.Add(Me.BtnS1)
        Me.Controls.Add(Me.BtnP)
        Me.Controls.Add(Me.BtnO)
        Me.Controls.Add(Me.BtnI)
        Me.Controls.Add(Me.BtnU)
        Me.Controls.Add(Me.BtnY)
        Me.Controls.Add(Me.BtnT)
        Me.Controls.Add(Me.BtnR)
        Me.Controls.Add(Me.BtnE)
        Me.Controls.Add(Me.BtnW)
        Me.Controls.Add(Me.BtnQ)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnEqual)
        Me.Controls.Add(Me.BtnMinus)
        Me.Controls.Add(Me.Btn0)
        Me.Controls.Add(Me.Btn9)
        Me.Controls.Add(Me.Btn8)
        Me.Controls.Add(Me.Btn7)
        Me.Controls.Add(Me.Btn6)
        Me.Controls.Add(Me.Btn5)
        Me.Controls.Add(Me.Btn4)
        Me.Controls.Add(Me.Btn3)
        Me.Controls.Add(Me.Btn2)
        Me.Controls.Add(Me.Btn1)
        Me.Controls.Add(Me.BtnLang)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_keyboard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "3"
        Me.Text = "Prisarix Visual Keyboard"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnLang As System.Windows.Forms.Button
    Friend WithEvents Btn1 As System.Windows.Forms.Button
    Friend WithEvents Btn2 As System.Windows.Forms.Button
    Friend WithEvents Btn3 As System.Windows.Forms.Button
    Friend WithEvents Btn6 As System.Windows.Forms.Button
    Friend WithEvents Btn5 As System.Windows.Forms.Button
    Friend WithEvents Btn4 As System.Windows.Forms.Button
    Friend WithEvents Btn7 As System.Windows.Forms.Button
    Friend WithEvents Btn0 As System.Windows.Forms.Button
    Friend WithEvents Btn9 As System.Windows.Forms.Button
    Friend WithEvents Btn8 As System.Windows.Forms.Button
    Friend WithEvents BtnMinus As System.Windows.Forms.Button
    Friend WithEvents BtnEqual As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents BtnS3 As System.Windows.Forms.Button
    Friend WithEvents BtnS2 As System.Windows.Forms.Button
    Friend WithEvents BtnS1 As System.Windows.Forms.Button
    Friend WithEvents BtnP As System.Windows.Forms.Button
    Friend WithEvents BtnO As System.Windows.Forms.Button
    Friend WithEvents BtnI As System.Windows.Forms.Button
    Friend WithEvents BtnU As System.Windows.Forms.Button
    Friend WithEvents BtnY As System.Windows.Forms.Button
    Friend WithEvents BtnT As System.Windows.Forms.Button
    Friend WithEvents BtnR As System.Windows.Forms.Button
    Friend WithEvents BtnE As System.Windows.Forms.Button
    Friend WithEvents BtnW As System.Windows.Forms.Button
    Friend WithEvents BtnQ As System.Windows.Forms.Button
    Friend WithEvents BtnS5 As System.Windows.Forms.Button
    Friend WithEvents BtnS4 As System.Windows.Forms.Button
    Friend WithEvents BtnL As System.Windows.Forms.Button
    Friend WithEvents BtnK As System.Windows.Forms.Button
    Friend WithEvents BtnJ As System.Windows.Forms.Button
    Friend WithEvents BtnH As System.Windows.Forms.Button
    Friend WithEvents BtnG As System.Windows.Forms.Button
    Friend WithEvents BtnF As System.Windows.Forms.Button
    Friend WithEvents BtnD As System.Windows.Forms.Button
    Friend WithEvents BtnS As System.Windows.Forms.Button
    Friend WithEvents BtnA As System.Windows.Forms.Button
    Friend WithEvents TxtShow As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnS8 As System.Windows.Forms.Button
    Friend WithEvents BtnS7 As System.Windows.Forms.Button
    Friend WithEvents BtnS6 As System.Windows.Forms.Button
    Friend WithEvents BtnM As System.Windows.Forms.Button
    Friend WithEvents BtnN As System.Windows.Forms.Button
    Friend WithEvents BtnB As System.Windows.Forms.Button
    Friend WithEvents BtnV As System.Windows.Forms.Button
    Friend WithEvents BtnC As System.Windows.Forms.Button
    Friend WithEvents BtnX As System.Windows.Forms.Button
    Friend WithEvents BtnZ As System.Windows.Forms.Button
    Friend WithEvents BtnShiftR As System.Windows.Forms.Button
    Friend WithEvents BtnShiftL As System.Windows.Forms.Button
    Friend WithEvents BtnSpace As System.Windows.Forms.Button
    Friend WithEvents BtnCap As System.Windows.Forms.Button
    Friend WithEvents BtnClear As System.Windows.Forms.Button
End Class
