<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_receiveother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The trailing space keeps the appended cause apart from this prefix.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก " 'คำขึ้นต้นที่จะแสดงเมื่อเกิดข้อผิดพลาด
    ''' <summary>
    ''' Like the error prefix, this message ends in a space, so text appended to it stays separate;
    ''' it is shown when there is nothing to print.
    ''' </summary>
    Dim mNoDataMsg As String = "ไม่พบข้อมูลที่ต้องการพิมพ์ โปรดตรวจสอบ ! " 'คำขึ้นต้นที่จะแสดงเมื่อไม่พบข้อมูล
    ''' <summary>
    ''' Unlike the two prefixes, this string has no trailing space and reads as a whole message,
    ''' shown when a sale is closed before any payment has been recorded.
    ''' </summary>
    Dim mClosesaleMsg As String = "ไม่สามารถปิดการขายเนื่องจากยังไม่มีบันทึกการรับเงิน โปรดตรวจสอบ !" 'คำขึ้นต้นที่จะแสดงเมื่อไม่พบข้อมูล
    ''' <summary>
    ''' Starts as True for each new form instance.
    ''' </summary>
    Dim mChkPrintbill As Boolean = True

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component list
        ' throws.
        Try
            ' When disposing is False this runs from the finalizer, where other managed objects
            ' must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component added to it; the Nothing check
                ' covers a form where no container was created.
                components.Dispose()
            End If
        Finally
            ' The base call releases the window handle and disposes the child controls, including
            ' those in GroupBox1 and Panel1.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_receiveother))
        Me.TxtTotalmoney = New System.Windows.Forms.TextBox()
        Me.LabelPersonname = New System.Windows.Forms.Label()
        Me.LabelPersoncode = New System.Windows.Forms.Label()
        Me.LabelTaxtype = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LbMemberscore = New System.Windows.Forms.Label()
        Me.TxtDateline = New DevExpress.XtraEditors.DateEdit()
        Me.LabelArname = New System.Windows.Forms.Label()
        Me.LbArname = New System.Windows.Forms.Label()
        Me.LabelArcode = New System.Windows.Forms.Label()
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.LbSaletype = New System.Windows.Forms.Label()
        Me.LbTaxdoc = New System.Windows.Forms.Label()
        Me.LabelSaletype = New System.Windows.Forms.Label()
        Me.LabelTaxdoc = New System.Windows.Forms.Label()
        Me.LabelDocno = New System.Windows.Forms.Label()
        Me.PrintBillSlip = New System.Drawing.Printing.PrintDocument()
        Me.BtnClosesale = New System.Windows.Forms.Button()
        Me.LbTotalmoney = New System.Windows.Forms.Label()
        Me.BtnOpencashdrawer = New System.Windows.Forms.Button()
        Me.BtnPrintbill = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TxtDateline.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDateline.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtTotalmoney
        '
        Me.TxtTotalmoney.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TxtTotalmoney.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtTotalmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtTotalmoney.ForeColor = System.Drawing.Color.Lime
        Me.TxtTotalmoney.Location = New System.Drawing.Point(121, 16)
        Me.TxtTotalmoney.Name = "TxtTotalmoney"
        Me.TxtTotalmoney.Size = New System.Drawing.Size(442, 40)
        Me.TxtTotalmoney.TabIndex = 1
        Me.TxtTotalmoney.TabStop = False
        Me.TxtTotalmoney.Text = "0.00"
        Me.TxtTotalmoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelPersonname
        '
        Me.LabelPersonname.AutoSize = True
        Me.LabelPersonname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelPersonname.Location = New System.Drawing.Point(442, 77)
        Me.LabelPersonname.Name = "LabelPersonname"
        Me.LabelPersonname.Size = New System.Drawing.Size(92, 13)
        Me.LabelPersonname.TabIndex = 102
        Me.LabelPersonname.Text = "LabelPersonname"
        Me.LabelPersonname.Visible = False
        '
        'LabelPersoncode
        '
        Me.LabelPersoncode.AutoSize = True
        Me.LabelPersoncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelPersoncode.Location = New System.Drawing.Point(305, 77)
        Me.LabelPersoncode.Name = "LabelPersoncode"
        Me.LabelPersoncode.Size = New System.Drawing.Size(90, 13)
        Me.LabelPersoncode.TabIndex = 101
        Me.LabelPersoncode.Text = "LabelPersoncode"
        Me.LabelPersoncode.Visible = False
        '
        'LabelTaxtype
        '
        Me.LabelTaxtype.AutoSize = True
        Me.LabelTaxtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTaxtype.Location = New System.Drawing.Point(442, 52)
        Me.LabelTaxtype.Name = "LabelTaxtype"
        Me.LabelTaxtype.Size = New System.Drawing.Size(71, 13)
        Me.LabelTaxtype.TabIndex = 100
        Me.LabelTaxtype.Text = "LabelTaxtype"
        Me.LabelTaxtype.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LbMemberscore)
        Me.GroupBox1.Controls.Add(Me.TxtDateline)
        Me.GroupBox1.Controls.Add(Me.LabelArname)
        Me.GroupBox1.Controls.Add(Me.LbArname)
        Me.GroupBox1.Controls.Add(Me.LabelArcode)
        Me.GroupBox1.Controls.Add(Me.LbArcode)
        Me.GroupBox1.Controls.Add(Me.LbSaletype)
        Me.GroupBox1.Controls.Add(Me.LbTaxdoc)
        Me.GroupBox1.Controls.Add(Me.LabelSaletype)
        Me.GroupBox1.Controls.Add(Me.LabelPersonname)
        Me.GroupBox1.Controls.Add(Me.LabelTaxdoc)
        Me.GroupBox1.Controls.Add(Me.LabelPersoncode)
        Me.GroupBox1.Controls.Add(Me.LabelDocno)
        Me.GroupBox1.Controls.Add(Me.LabelTaxtype)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 82)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(580, 155)
        Me.GroupBox1.TabIndex = 110
        Me.GroupBox1.TabStop = False
        '
        'LbMemberscore
        '
        Me.LbMemberscore.AutoSize = True
        Me.LbMemberscore.Location = New System.Drawing.Point(305, 108)
        Me.LbMemberscore.Name = "LbMemberscore"
        Me.LbMemberscore.Size = New System.Drawing.Size(100, 13)
        Me.LbMemberscore.TabIndex = 111
        Me.LbMemberscore.Text = "Label Memberscore"
        Me.LbMemberscore.Visible = False
        '
        'TxtDateline
        '
        Me.TxtDateline.EditValue = Nothing
        Me.TxtDateline.Location = New System.Drawing.Point(447, 129)
        Me.TxtDateline.Name = "TxtDateline"
        Me.TxtDateline.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDateline.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDateline.Size = New System.Drawing.Size(100, 20)
        Me.TxtDateline.TabIndex = 110
        Me.TxtDateline.Visible = False
        '
        'LabelArname
        '
        Me.LabelArname.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelArname.ForeColor = System.Drawing.Color.Black
        Me.LabelArname.Location = New System.Drawing.Point(152, 108)
        Me.LabelArname.Name = "LabelArname"
        Me.LabelArname.Size = New System.Drawing.Size(410, 20)
        Me.LabelArname.TabIndex = 109
        Me.LabelArname.Text = "XXXXX"
        '
        'LbArname
        '
        Me.LbArname.AutoSize = True
        Me.LbArname.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArname.ForeColor = System.Drawing.Color.Blue
        Me.LbArname.Location = New System.Drawing.Point(17, 108)
        Me.LbArname.Name = "LbArname"
        Me.LbArname.Size = New System.Drawing.Size(59, 20)
        Me.LbArname.TabIndex = 108
        Me.LbArname.Text = "ชื่อลูกค้า"
        '
        'LabelArcode
        '
        Me.LabelArcode.AutoSize = True
        Me.LabelArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelArcode.ForeColor = System.Drawing.Color.Black
        Me.LabelArcode.Location = New System.Drawing.Point(152, 70)
        Me.LabelArcode.Name = "LabelArcode"
        Me.LabelArcode.Size = New System.Drawing.Size(64, 20)
        Me.LabelArcode.TabIndex = 107
        Me.LabelArcode.Text = "XXXXX"
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.ForeColor = System.Drawing.Color.Blue
        Me.LbArcode.Location = New System.Drawing.Point(17, 70)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(66, 20)
        Me.LbArcode.TabIndex = 106
        Me.LbArcode.Text = "รหัสลูกค้า"
        '
        'LbSaletype
        '
        Me.LbSaletype.AutoSize = True
        Me.LbSaletype.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaletype.ForeColor = System.Drawing.Color.Blue
        Me.LbSaletype.Location = New System.Drawing.Point(297, 28)
        Me.LbSaletype.Name = "LbSaletype"
        Me.LbSaletype.Size = New System.Drawing.Size(83, 20)
        Me.LbSaletype.TabIndex = 105
        Me.LbSaletype.Text = "ชนิดการขาย"
        '
        'LbTaxdoc
        '
        Me.LbTaxdoc.AutoSize = True
        Me.LbTaxdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxdoc.ForeColor = System.Drawing.Color.Blue
        Me.LbTaxdoc.Location = New System.Drawing.Point(17, 28)
        Me.LbTaxdoc.Name = "LbTaxdoc"
        Me.LbTaxdoc.Size = New System.Drawing.Size(117, 20)
        Me.LbTaxdoc.TabIndex = 104
        Me.LbTaxdoc.Text = "เลขที่ใบกำกับภาษี"
        '
        'LabelSaletype
        '
        Me.LabelSaletype.AutoSize = True
        Me.LabelSaletype.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelSaletype.ForeColor = System.Drawing.Color.Black
        Me.LabelSaletype.Location = New System.Drawing.Point(395, 28)
        Me.LabelSaletype.Name = "LabelSaletype"
        Me.LabelSaletype.Size = New System.Drawing.Size(64, 20)
        Me.LabelSaletype.TabIndex = 103
        Me.LabelSaletype.Text = "XXXXX"
        '
        'LabelTaxdoc
        '
        Me.LabelTaxdoc.AutoSize = True
        Me.LabelTaxdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelTaxdoc.ForeColor = System.Drawing.Color.Black
        Me.LabelTaxdoc.Location = New System.Drawing.Point(152, 28)
        Me.LabelTaxdoc.Name = "LabelTaxdoc"
        Me.LabelTaxdoc.Size = New System.Drawing.Size(64, 20)
        Me.LabelTaxdoc.TabIndex = 99
        Me.LabelTaxdoc.Text = "XXXXX"
        '
        'LabelDocno
        '
        Me.LabelDocno.AutoSize = True
        Me.LabelDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelDocno.Location = New System.Drawing.Point(305, 52)
        Me.LabelDocno.Name = "LabelDocno"
        Me.LabelDocno.Size = New System.Drawing.Size(75, 13)
        Me.LabelDocno.TabIndex = 79
        Me.LabelDocno.Text = "LabelDocno"
        Me.LabelDocno.Visible = False
        '
        'BtnClosesale
        '
        Me.BtnClosesale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnClosesale.Image = CType(resources.GetObject("BtnClosesale.Image"), System.Drawing.Image)
        Me.BtnClosesale.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnClosesale.Location = New System.Drawing.Point(398, 245)
        Me.BtnClosesale.Name = "BtnClosesale"
        Me.BtnClosesale.Size = New System.Drawing.Size(194, 55)
        Me.BtnClosesale.TabIndex = 109
        Me.BtnClosesale.TabStop = False
        Me.BtnClosesale.Text = "ปิดการขาย"
        Me.BtnClosesale.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnClosesale.UseVisualStyleBackColor = True
        '
        'LbTotalmoney
        '
        Me.LbTotalmoney.AutoSize = True
        Me.LbTotalmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalmoney.ForeColor = System.Drawing.Color.Lime
        Me.LbTotalmoney.Location = New System.Drawing.Point(18, 23)
        Me.LbTotalmoney.Name = "LbTotalmoney"
        Me.LbTotalmoney.Size = New System.Drawing.Size(78, 24)
        Me.LbTotalmoney.TabIndex = 0
        Me.LbTotalmoney.Text = "รวมทั้งสิ้น"
        '
        'BtnOpencashdrawer
        '
        Me.BtnOpencashdrawer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnOpencashdrawer.Image = CType(resources.GetObject("BtnOpencashdrawer.Image"), System.Drawing.Image)
        Me.BtnOpencashdrawer.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnOpencashdrawer.Location = New System.Drawing.Point(212, 245)
        Me.BtnOpencashdrawer.Name = "BtnOpencashdrawer"
        Me.BtnOpencashdrawer.Size = New System.Drawing.Size(180, 55)
        Me.BtnOpencashdrawer.TabIndex = 108
        Me.BtnOpencashdrawer.TabStop = False
        Me.BtnOpencashdrawer.Text = "เปิดลิ้นชัก"
        Me.BtnOpencashdrawer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnOpencashdrawer.UseVisualStyleBackColor = True
        '
        'BtnPrintbill
        '
        Me.BtnPrintbill.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnPrintbill.Image = CType(resources.GetObject("BtnPrintbill.Image"), System.Drawing.Image)
        Me.BtnPrintbill.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPrintbill.Location = New System.Drawing.Point(12, 245)
        Me.BtnPrintbill.Name = "BtnPrintbill"
        Me.BtnPrintbill.Size = New System.Drawing.Size(194, 55)
        Me.BtnPrintbill.TabIndex = 107
        Me.BtnPrintbill.TabStop = False
        Me.BtnPrintbill.Text = "พิมพ์ใบเสร็จรับเงิน"
        Me.BtnPrintbill.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrintbill.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LbTotalmoney)
        Me.Panel1.Controls.Add(Me.TxtTotalmoney)
        Me.Panel1.Location = New System.Drawing.Point(11, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(581, 67)
        Me.Panel1.TabIndex = 100
        '
        'Frm_receiveother
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 307)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnClosesale)
        Me.Controls.Add(Me.BtnOpencashdrawer)
        Me.Controls.Add(Me.BtnPrintbill)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_receiveother"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รับเงิน"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TxtDateline.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDateline.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' The total is set up as "0.00", right-aligned, in lime on the dark panel, with TabStop off.
    ''' </summary>
    Friend WithEvents TxtTotalmoney As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These hidden labels, with LabelTaxtype and LabelDocno, hold the person code and name, tax
    ''' type and document number without showing them.
    ''' </summary>
    Friend WithEvents LabelPersonname As System.Windows.Forms.Label
    Friend WithEvents LabelPersoncode As System.Windows.Forms.Label
    Friend WithEvents LabelTaxtype As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelDocno As System.Windows.Forms.Label
    Friend WithEvents LabelTaxdoc As System.Windows.Forms.Label
    ''' <summary>
    ''' Because it is declared WithEvents, a Handles clause can attach to its PrintPage event.
    ''' </summary>
    Friend WithEvents PrintBillSlip As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' All three buttons have TabStop off, so Tab never lands on them; the form's KeyPreview lets
    ''' key handlers see keys first.
    ''' </summary>
    Friend WithEvents BtnClosesale As System.Windows.Forms.Button
    Friend WithEvents LbTotalmoney As System.Windows.Forms.Label
    Friend WithEvents BtnOpencashdrawer As System.Windows.Forms.Button
    Friend WithEvents BtnPrintbill As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' This label is not AutoSize, so a long name must fit its fixed 410 by 20 box.
    ''' </summary>
    Friend WithEvents LabelArname As System.Windows.Forms.Label
    Friend WithEvents LbArname As System.Windows.Forms.Label
    Friend WithEvents LabelArcode As System.Windows.Forms.Label
    Friend WithEvents LbArcode As System.Windows.Forms.Label
    Friend WithEvents LbSaletype As System.Windows.Forms.Label
    Friend WithEvents LbTaxdoc As System.Windows.Forms.Label
    Friend WithEvents LabelSaletype As System.Windows.Forms.Label
    ''' <summary>
    ''' Hidden, and its EditValue stays Nothing until code sets it.
    ''' </summary>
    Friend WithEvents TxtDateline As DevExpress.XtraEditors.DateEdit
    ''' <summary>
    ''' Hidden, and placed on the customer-name row where it would overlap LabelArname if shown.
    ''' </summary>
    Friend WithEvents LbMemberscore As System.Windows.Forms.Label

End Class
