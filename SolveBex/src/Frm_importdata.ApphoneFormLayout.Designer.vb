Partial Class Frm_importdata
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_importdata))
        '
        'GridViewApphone
        '
        Me.GridViewApphone.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewApphone.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewApphone.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewApphone.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewApphone.Appearance.Row.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.Row.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewApphone.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewApphone.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewApphone.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewApphone.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewApphone.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewApphone.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Apcode2, Me.Apphonetype, Me.Apphoneno, Me.Apphoneext})
        Me.GridViewApphone.GridControl = Me.GridControlApphone
        Me.GridViewApphone.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewApphone.Name = "GridViewApphone"
        Me.GridViewApphone.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewApphone.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewApphone.OptionsCustomization.AllowGroup = False
        Me.GridViewApphone.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewApphone.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewApphone.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewApphone.OptionsView.ShowGroupPanel = False
        Me.GridViewApphone.OptionsView.ShowIndicator = False
        Me.GridViewApphone.PaintStyleName = "Office2003"
        Me.GridViewApphone.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'Apcode2
        '
        Me.Apcode2.Caption = "Apcode"
        Me.Apcode2.FieldName = "Apcode"
        Me.Apcode2.Name = "Apcode2"
        Me.Apcode2.OptionsColumn.AllowEdit = False
        Me.Apcode2.OptionsColumn.AllowFocus = False
        Me.Apcode2.OptionsColumn.ReadOnly = True
        Me.Apcode2.OptionsFilter.AllowAutoFilter = False
        Me.Apcode2.OptionsFilter.AllowFilter = False
        Me.Apcode2.Visible = True
        Me.Apcode2.VisibleIndex = 0
        Me.Apcode2.Width = 177
        '
        'Apphonetype
        '
        Me.Apphonetype.Caption = "Apphonetype"
        Me.Apphonetype.FieldName = "Apphonetype"
        Me.Apphonetype.Name = "Apphonetype"
        Me.Apphonetype.OptionsColumn.AllowEdit = False
        Me.Apphonetype.OptionsColumn.AllowFocus = False
        Me.Apphonetype.OptionsColumn.ReadOnly = True
        Me.Apphonetype.OptionsFilter.AllowAutoFilter = False
        Me.Apphonetype.OptionsFilter.AllowFilter = False
        Me.Apphonetype.Visible = True
        Me.Apphonetype.VisibleIndex = 1
        Me.Apphonetype.Width = 251
        '
        'Apphoneno
        '
        Me.Apphoneno.Caption = "Apphoneno"
        Me.Apphoneno.FieldName = "Apphoneno"
        Me.Apphoneno.Name = "Apphoneno"
        Me.Apphoneno.OptionsColumn.AllowEdit = False
        Me.Apphoneno.OptionsColumn.AllowFocus = False
        Me.Apphoneno.OptionsColumn.ReadOnly = True
        Me.Apphoneno.OptionsFilter.AllowAutoFilter = False
        Me.Apphoneno.OptionsFilter.AllowFilter = False
        Me.Apphoneno.Visible = True
        Me.Apphoneno.VisibleIndex = 2
        Me.Apphoneno.Width = 171
        '
        'Apphoneext
        '
        Me.Apphoneext.Caption = "Apphoneext"
        Me.Apphoneext.FieldName = "Apphoneext"
        Me.Apphoneext.Name = "Apphoneext"
        Me.Apphoneext.OptionsColumn.AllowEdit = False
        Me.Apphoneext.OptionsColumn.AllowFocus = False
        Me.Apphoneext.OptionsColumn.ReadOnly = True
        Me.Apphoneext.OptionsFilter.AllowAutoFilter = False
        Me.Apphoneext.OptionsFilter.AllowFilter = False
        Me.Apphoneext.Visible = True
        Me.Apphoneext.VisibleIndex = 3
        Me.Apphoneext.Width = 232
        '
        'LbError
        '
        Me.LbError.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbError.AutoSize = True
        Me.LbError.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbError.ForeColor = System.Drawing.Color.Red
        Me.LbError.Location = New System.Drawing.Point(1129, 52)
        Me.LbError.Margin = New System.Windows.Forms.Padding(10)
        Me.LbError.Name = "LbError"
        Me.LbError.Size = New System.Drawing.Size(121, 16)
        Me.LbError.TabIndex = 191
        Me.LbError.Text = "นำเข้าข้อมูลมีข้อผิดพลาด"
        '
        'LbComplete
        '
        Me.LbComplete.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbComplete.AutoSize = True
        Me.LbComplete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComplete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LbComplete.Location = New System.Drawing.Point(1129, 53)
        Me.LbComplete.Margin = New System.Windows.Forms.Padding(10)
        Me.LbComplete.Name = "LbComplete"
        Me.LbComplete.Size = New System.Drawing.Size(119, 16)
        Me.LbComplete.TabIndex = 192
        Me.LbComplete.Text = "นำเข้าข้อมูลเสร็จสมบูรณ์"
        '
        'GridView13
        '
        Me.GridView13.Name = "GridView13"
        '
        'GridView14
        '
        Me.GridView14.Name = "GridView14"
        '
        'GridView15
        '
        Me.GridView15.Name = "GridView15"
        '
        'GridView16
        '
        Me.GridView16.Name = "GridView16"
        '
        'GridView17
        '
        Me.GridView17.Name = "GridView17"
        '
        'GridView18
        '
        Me.GridView18.Name = "GridView18"
        '
        'GridView19
        '
        Me.GridView19.Name = "GridView19"
        '
        'GridView20
        '
        Me.GridView20.Name = "GridView20"
        '
        'GridView21
        '
        Me.GridView21.Name = "GridView21"
        '
        'GridView22
        '
        Me.GridView22.Name = "GridView22"
        '
        'GridView23
        '
        Me.GridView23.Name = "GridView23"
        '
        'GridView24
        '
        Me.GridView24.Name = "GridView24"
        '
        'Frm_importdata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1739, 841)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_importdata"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Import Data From Excel"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPagehead1.ResumeLayout(False)
        Me.TabPagehead1.PerformLayout()
        CType(Me.PictureOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.GridControlStcodemain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewStcodemain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GridControlStcodecount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewStcodecount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.GridControlStgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewStgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.GridControlLocationcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewLocationcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.GridControlArcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.GridControlArcontact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArcontact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.GridControlArgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.GridControlArmember, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArmember, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        CType(Me.GridControlArphone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewArphone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        CType(Me.GridControlApcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewApcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpArphonetype, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage11.ResumeLayout(False)
        CType(Me.GridControlApcontact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewApcontact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage12.ResumeLayout(False)
        CType(Me.GridControlApgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewApgroupcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage13.ResumeLayout(False)
        CType(Me.GridControlApphone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewApphone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
