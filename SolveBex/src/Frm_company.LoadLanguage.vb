' Sets up the company settings form when it loads: it applies translated text from a per-form
' language file, runs the permission, option and code set-up routines, shows the company data,
' applies edition limits and finally lays the controls out for the chosen screen size.
' Frm_company_Load fixes the order of these steps. The steps share state through fields held
' outside this file: myFormSize, myEdition and myLocationcode are read here, and mFormtext,
' mAddMsg and mErrorMsg are written here. The layout and edition steps only change size, position,
' Enabled, Visible and Text, so they leave the loaded data alone.
Imports System.IO

Partial Public Class Frm_company
    Inherits System.Windows.Forms.Form

    '------------------ Language File Text (Start) ------------------
    '------------------ Language File Text (End)   ------------------

    Private Sub Frm_company_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The language helpers run first, so translated captions and combo items are in place
        ' before any later step reads or fills the controls.
        CreateLanguageFileNoGrid(Me, Me.TabControl)
        SetLanguage()

        ' The title is captured only after SetLanguage has run, so mFormtext holds whatever
        ' caption the language file left on the form.
        mFormtext = Me.Text
        CleckPermission()
        ReadProgramOptionFile()

        SetRoundcode()
        SetLocationcode()

        ' ShowCompany runs before SetEdition, so in the "L" and "E" editions the location code
        ' written by SetEdition overrides whatever the earlier steps put in ComboLocationcode.
        ShowCompany()
        SetEdition()
        ' Layout comes last and depends on myFormSize already holding its value at this point.
        Formsizemode()
    End Sub

    ''' <summary>
    ''' Applies one of two fixed layouts. "ORG" targets a 1020x615 window and "FHD" a 1755x880 one.
    ''' Any other value of myFormSize leaves the designer layout untouched. The two Ifs test
    ''' different values of the same field, so at most one block runs.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)

            Me.TxtCompanyname.Size = New Size(400, 20)
            Me.TxtCompanyshortname.Size = New Size(400, 20)
            Me.TxtCompanybranchcode.Size = New Size(157, 20)
            Me.TxtCompanyaddr1.Size = New Size(400, 20)
            Me.TxtCompanyaddr2.Size = New Size(400, 20)
            Me.TxtCompanytel.Size = New Size(400, 20)
            Me.TxtCompanyfax.Size = New Size(400, 20)
            Me.TxtCompanymail.Size = New Size(400, 20)
            Me.TxtCompanyweb.Size = New Size(400, 20)
            Me.TxtCompanytax.Size = New Size(400, 20)
            Me.TxtCompanyreg.Size = New Size(400, 20)
            Me.ComboSettax.Size = New Size(157, 20)
            Me.TxtTaxrate.Size = New Size(157, 20)

            ' Labels start at x 483 and their fields at x 724, a gap of 241. The rows sit about 27
            ' px apart, from y 31 to 165.
            Me.LbPointchg.Location = New Point(483, 31)
            Me.LbPointmoney.Location = New Point(483, 57)
            Me.LbCusdisplay.Location = New Point(483, 84)
            Me.LbCustomerIP.Location = New Point(483, 111)
            Me.LbFormSize.Location = New Point(483, 138)
            Me.LbCalcstocktotal.Location = New Point(483, 165)

            Me.TxtPointchg.Location = New Point(724, 28)
            Me.TxtPointmoney.Location = New Point(724, 54)
            Me.ComboCusdisplay.Location = New Point(724, 81)
            Me.TxtIPAddr.Location = New Point(724, 108)
            Me.ComboFormSize.Location = New Point(724, 135)
            Me.ComboCalcstocktotal.Location = New Point(724, 162)

            ' Pages are matched by Name, so renaming "TabPage2" silently skips this resize. Only
            ' the page's direct children are visited, so editors nested inside a GroupBox or Panel
            ' keep their designer size.
            For Each ctl As TabPage In Me.TabControl.TabPages
                If ctl.Name = "TabPage2" Then
                    For Each con As Control In ctl.Controls
                        If TypeOf con Is TextBox Then
                            CType(con, TextBox).Size = New Size(183, 21)
                        ElseIf TypeOf con Is ComboBox Then
                            CType(con, ComboBox).Size = New Size(183, 21)
                        ElseIf TypeOf con Is DevExpress.XtraEditors.CalcEdit Then
                            CType(con, DevExpress.XtraEditors.CalcEdit).Size = New Size(183, 21)
                        ElseIf TypeOf con Is DevExpress.XtraEditors.DateEdit Then
                            CType(con, DevExpress.XtraEditors.DateEdit).Size = New Size(183, 21)
                        End If
                    Next
                End If
            Next

            ' Each Seek button sits 33 px left of its Design partner. The rows step by 26 px (78,
            ' 104 ... 234), then jump to 287 and 313 for the POS pair.
            Me.BtnSeekBilltaxfile1.Location = New Point(772, 78)
            Me.BtnDesignBilltaxfile1.Location = New Point(805, 78)
            Me.BtnSeekBilltaxfile2.Location = New Point(772, 104)
            Me.BtnDesignBilltaxfile2.Location = New Point(805, 104)
            Me.BtnSeekBilltaxfile3.Location = New Point(772, 130)
            Me.BtnDesignBilltaxfile3.Location = New Point(805, 130)
            Me.BtnSeekBilltaxfile4.Location = New Point(772, 156)
            Me.BtnDesignBilltaxfile4.Location = New Point(805, 156)
            Me.BtnSeekBilltaxfile5.Location = New Point(772, 182)
            Me.BtnDesignBilltaxfile5.Location = New Point(805, 182)

            Me.BtnSeekBilltmpfile1.Location = New Point(772, 208)
            Me.BtnDesignBilltmpfile1.Location = New Point(805, 208)
            Me.BtnSeekBilltmpfile2.Location = New Point(772, 234)
            Me.BtnDesignBilltmpfile2.Location = New Point(805, 234)

            Me.BtnSeekPOSBilltaxfile.Location = New Point(772, 287)
            Me.BtnDesignPOSBilltaxfile.Location = New Point(805, 287)
            Me.BtnSeekPOSBilltmpfile.Location = New Point(772, 313)
            Me.BtnDesignPOSBilltmpfile.Location = New Point(805, 313)

            ' On "TabPage3" combos and text boxes get different widths: 157 and 442 here, 283 and
            ' 608 in FHD. Other control types on the page keep their size.
            For Each ctl As TabPage In Me.TabControl.TabPages
                If ctl.Name = "TabPage3" Then
                    For Each con As Control In ctl.Controls

                        If TypeOf con Is ComboBox Then
                            CType(con, ComboBox).Size = New Size(157, 21)
                        ElseIf TypeOf con Is TextBox Then
                            CType(con, TextBox).Size = New Size(442, 20)
                        End If
                    Next
                End If
            Next

            ' These are set after the page loops, so these sizes take effect even if the controls
            ' lie on one of those pages.
            Me.TxtDigitalscale.Size = New Size(183, 21)
            Me.ComboDigitalstcode.Size = New Size(183, 21)
            Me.ComboDigitalprice.Size = New Size(183, 21)
        End If

        If myFormSize = "FHD" Then
            ' In FHD the labels and point fields move right by 226 (483 to 709, 724 to 950). The
            ' Seek/Design buttons move only 166 (772 to 938), so the widened TabPage2 editors end
            ' before the buttons.
            Me.Size = New Size(1755, 880)

            Me.TxtCompanyname.Size = New Size(600, 20)
            Me.TxtCompanyshortname.Size = New Size(600, 20)
            Me.TxtCompanybranchcode.Size = New Size(357, 20)
            Me.TxtCompanyaddr1.Size = New Size(600, 20)
            Me.TxtCompanyaddr2.Size = New Size(600, 20)
            Me.TxtCompanytel.Size = New Size(600, 20)
            Me.TxtCompanyfax.Size = New Size(600, 20)
            Me.TxtCompanymail.Size = New Size(600, 20)
            Me.TxtCompanyweb.Size = New Size(600, 20)
            Me.TxtCompanytax.Size = New Size(600, 20)
            Me.TxtCompanyreg.Size = New Size(600, 20)
            Me.ComboSettax.Size = New Size(357, 20)
            Me.TxtTaxrate.Size = New Size(357, 20)

            Me.LbPointchg.Location = New Point(709, 31)
            Me.LbPointmoney.Location = New Point(709, 57)
            Me.LbCusdisplay.Location = New Point(709, 84)
            Me.LbCustomerIP.Location = New Point(709, 111)
            Me.LbFormSize.Location = New Point(709, 138)
            Me.LbCalcstocktotal.Location = New Point(709, 165)


            Me.TxtPointchg.Location = New Point(950, 28)
            Me.TxtPointmoney.Location = New Point(950, 54)
            Me.ComboCusdisplay.Location = New Point(950, 81)
            Me.TxtIPAddr.Location = New Point(950, 108)
            Me.ComboFormSize.Location = New Point(950, 135)
            Me.ComboCalcstocktotal.Location = New Point(950, 162)

            For Each ctl As TabPage In Me.TabControl.TabPages
                If ctl.Name = "TabPage2" Then
                    For Each con As Control In ctl.Controls
                        If TypeOf con Is TextBox Then
                            CType(con, TextBox).Size = New Size(280, 21)
                        ElseIf TypeOf con Is ComboBox Then
                            CType(con, ComboBox).Size = New Size(280, 21)
                        ElseIf TypeOf con Is DevExpress.XtraEditors.CalcEdit Then
                            CType(con, DevExpress.XtraEditors.CalcEdit).Size = New Size(280, 21)
                        ElseIf TypeOf con Is DevExpress.XtraEditors.DateEdit Then
                            CType(con, DevExpress.XtraEditors.DateEdit).Size = New Size(280, 21)
                        End If
                    Next
                End If
            Next

            Me.BtnSeekBilltaxfile1.Location = New Point(938, 78)
            Me.BtnDesignBilltaxfile1.Location = New Point(971, 78)
            Me.BtnSeekBilltaxfile2.Location = New Point(938, 104)
            Me.BtnDesignBilltaxfile2.Location = New Point(971, 104)
            Me.BtnSeekBilltaxfile3.Location = New Point(938, 130)
            Me.BtnDesignBilltaxfile3.Location = New Point(971, 130)
            Me.BtnSeekBilltaxfile4.Location = New Point(938, 156)
            Me.BtnDesignBilltaxfile4.Location = New Point(971, 156)
            Me.BtnSeekBilltaxfile5.Location = New Point(938, 182)
            Me.BtnDesignBilltaxfile5.Location = New Point(971, 182)

            Me.BtnSeekBilltmpfile1.Location = New Point(938, 208)
            Me.BtnDesignBilltmpfile1.Location = New Point(971, 208)
            Me.BtnSeekBilltmpfile2.Location = New Point(938, 234)
            Me.BtnDesignBilltmpfile2.Location = New Point(971, 234)

            Me.BtnSeekPOSBilltaxfile.Location = New Point(938, 287)
            Me.BtnDesignPOSBilltaxfile.Location = New Point(971, 287)
            Me.BtnSeekPOSBilltmpfile.Location = New Point(938, 313)
            Me.BtnDesignPOSBilltmpfile.Location = New Point(971, 313)


            For Each ctl As TabPage In Me.TabControl.TabPages
                If ctl.Name = "TabPage3" Then
                    For Each con As Control In ctl.Controls

                        If TypeOf con Is TextBox Then
                            CType(con, TextBox).Size = New Size(608, 21)
                        ElseIf TypeOf con Is ComboBox Then
                            CType(con, ComboBox).Size = New Size(283, 21)
                        End If
                    Next
                End If
            Next

            Me.TxtDigitalscale.Size = New Size(300, 21)
            Me.ComboDigitalstcode.Size = New Size(300, 21)
            Me.ComboDigitalprice.Size = New Size(300, 21)
        End If

    End Sub

    ''' <summary>
    ''' Reads Application.StartupPath\Language\&lt;form Name&gt;.ns line by line. Each line is
    ''' comma-split, and its trimmed first field picks a helper that applies the rest of the line to
    ''' the form. If the file is missing, nothing changes and every combo keeps its designer items.
    ''' </summary>
    Private Sub SetLanguage()
        Dim SetLangFile As String
        Dim LangRecord As StreamReader
        Dim LngBuffer As String, FrmType As String
        Dim LangSpt() As String

        SetLangFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If Not System.IO.File.Exists(SetLangFile) Then

        Else
            ' The combos are cleared only when the file exists, so their item lists are built from
            ' the file's CMB lines alone and are not added on top of the designer items.
            ComboLinkaccount.Items.Clear()
            ComboSettax.Items.Clear()
            ComboRunningdoc.Items.Clear()
            ComboRunningdigit.Items.Clear()
            ComboCleartext.Items.Clear()
            ComboSeekauto.Items.Clear()
            ComboFormcolor.Items.Clear()
            ComboSetbarcode.Items.Clear()
            ComboPricetype.Items.Clear()
            ComboWorkround.Items.Clear()
            ComboPrintbilltype.Items.Clear()
            ComboPrintbillpreview.Items.Clear()
            ComboPOSPrintbilltype.Items.Clear()
            ComboPOSPrintBillpreview.Items.Clear()
            ComboPOSPrintnow.Items.Clear()
            ComboSameuser.Items.Clear()
            ComboCalcstocktotal.Items.Clear()

            LangRecord = File.OpenText(SetLangFile)
            Using LangRecord
                LngBuffer = LangRecord.ReadLine

                Do Until LngBuffer Is Nothing
                    LangSpt = Split(LngBuffer, ",")
                    FrmType = Trim(LangSpt(0))

                    ' The record-type checks are independent Ifs on one value, so each line goes
                    ' to at most one helper. An unknown type, such as a comment line, is ignored.
                    If FrmType = "LAB" Or FrmType = "BTN" Or FrmType = "CHB" Or FrmType = "TOT" Or FrmType = "GRB" Or FrmType = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, LangSpt)

                    End If

                    If FrmType = "RBT" Then
                        ShowLangRadio(Me, TabControl, LangSpt)
                    End If

                    If FrmType = "CMB" Then
                        ShowLangCombo(Me, TabControl, LangSpt)
                    End If

                    If FrmType = "FRM" Then
                        ShowLangForm(Me, LangSpt)
                    End If

                    If FrmType = "TST" Or FrmType = "TSP" Then
                        ShowLangToolStrip(Me, LangSpt)
                    End If

                    If FrmType = "MSG" Then
                        ' Only the first field is trimmed. The second must be exactly "ADD" or
                        ' "ERR" to fill mAddMsg or mErrorMsg. For example, "MSG, ADD,..." fails
                        ' both tests and both messages stay as they were. MSG lines also need at
                        ' least two fields, or LangSpt(1) is out of range.
                        If LangSpt(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(LangSpt(1), LangSpt)
                        End If
                        If LangSpt(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(LangSpt(1), LangSpt)
                        End If

                    End If

                    LngBuffer = LangRecord.ReadLine
                    ' The loop stops at end of file, where VB Trim turns Nothing into "", or at
                    ' the first blank or all-space line. Anything after a blank line is never
                    ' applied, and the check runs before the next line is processed.
                    If Trim(LngBuffer).Length = 0 Then Exit Do

                Loop

                LangRecord.Close()
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Applies edition limits. "L" pins and disables the location combo, disables the link-account
    ''' combo and hides the point-change and point-money label and field pairs. "E" only pins and
    ''' disables the location combo. Any other value leaves every control as loaded.
    ''' </summary>
    Private Sub SetEdition()
        If myEdition = "L" Then
            Me.ComboLocationcode.Text = myLocationcode
            Me.ComboLocationcode.Enabled = False
            Me.ComboLinkaccount.Enabled = False

            ' Formsizemode runs later and moves these point controls but never sets Visible, so
            ' they stay hidden in the "L" edition.
            Me.LbPointchg.Visible = False
            Me.LbPointmoney.Visible = False
            Me.TxtPointchg.Visible = False
            Me.TxtPointmoney.Visible = False

        End If
        If myEdition = "E" Then
            Me.ComboLocationcode.Text = myLocationcode
            Me.ComboLocationcode.Enabled = False
        End If
    End Sub


End Class
