' Applies per-terminal settings and the chosen display language to the point-of-sale main form,
' and fits its layout to the primary screen width. ReadProgramOptionFile fills the shared my*
' option fields from a key=value text file next to the executable. SetLanguage uses myLanguage to
' pick a report folder and a flag image, then calls ReadLanguageFile to relabel controls and load
' message texts. Because of this, ReadProgramOptionFile has to run before SetLanguage. SetScreen
' sets grid column visibility and the picture panel size from the width bands of the primary
' screen.
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevExpress.XtraGrid
Imports System.Drawing.Printing
Imports System.Management

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads ProgramOption.txt from the startup folder into the option fields. A missing file
    ''' leaves every field unchanged. If a key appears more than once, its last value wins. The
    ''' outer Catch discards any exception, so a failure partway through keeps only the values
    ''' assigned up to that point.
    ''' </summary>
    Private Sub ReadProgramOptionFile()
        Try
            Dim FileName As String
            Dim StrLine As String
            Dim MyStrCol() As String
            Dim Xcol As String
            Dim Xdata As String
            Dim SR As StreamReader

            ' The path is built by plain concatenation with a backslash, so it points into the
            ' executable's own folder.
            FileName = Application.StartupPath + "\ProgramOption.txt"
            If Not File.Exists(FileName) Then
                Exit Sub
            End If

            SR = File.OpenText(FileName)
            Try
                StrLine = SR.ReadLine
                Do Until StrLine Is Nothing
                    ' Each line is split on "=" and only the first two pieces are kept, so
                    ' "Key=a=b" yields "a". A line with no "=" matches no key and is skipped.
                    MyStrCol = Split(StrLine, "=")
                    Xcol = Trim(MyStrCol(0))
                    Xdata = ""
                    If UBound(MyStrCol) >= 1 Then Xdata = Trim(MyStrCol(1)) Else Xcol = ""

                    ' Key matching is case-sensitive and exact after trimming, so "language=EN" is
                    ' ignored.
                    If Xcol = "Language" Then myLanguage = Xdata
                    If Xcol = "MachineNo" Then myMachineNo = Xdata
                    If Xcol = "Locationcode" Then myLocationcode = Xdata
                    If Xcol = "CashdrawerComport" Then myCashdrawerComport = Xdata
                    If Xcol = "DisplayComport" Then myDisplayComport = Xdata
                    If Xcol = "Sameuser" Then mySameuser = Xdata
                    If Xcol = "SmartcardTime" Then mySmartcardTime = Xdata
                    If Xcol = "BranchNo" Then myBranchNo = Xdata
                    If Xcol = "BranchName" Then myBranchName = Xdata
                    If Xcol = "Runsametaxdoc" Then myRunsametaxdoc = Xdata
                    If Xcol = "CusDisplay" Then myCusDisplay = Xdata
                    If Xcol = "CusDisplayIP" Then myCusDisplayIPAddress = Xdata

                    StrLine = SR.ReadLine
                    ' Reading also stops at the first blank or whitespace-only line, so settings
                    ' placed after a blank line are never read. Trim of Nothing gives an empty
                    ' string, so end of file ends the loop here too.
                    If Trim(StrLine).Length = 0 Then Exit Do
                Loop
                SR.Close()

                ' myWorkBranch is not read from this file, so its value must already be set before
                ' this runs. Any value other than "Y" overrides whatever the file said: branch
                ' "00", empty name and Runsametaxdoc "Y".
                If myWorkBranch = "Y" Then
                    Me.Text = "ObdaBex.NET [ " + myBranchNo + " : " + myBranchName + " ]"
                Else
                    myBranchNo = "00"
                    myBranchName = ""
                    myRunsametaxdoc = "Y"
                End If

            Finally
                If Not SR Is Nothing Then SR.Dispose()
            End Try

            ' The "SS" version forces Thai regardless of the Language key in the file.
            If myVersion = "SS" Then
                myLanguage = "TH"
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Chooses the report folder and the language button image for the three codes TH, EN and OT.
    ''' Any other code, including empty, leaves myReportPath and the image as they were, but
    ''' ReadLanguageFile still runs. Bitmap.FromFile throws if the png is missing, and nothing here
    ''' catches it.
    ''' </summary>
    Private Sub SetLanguage()
        If myLanguage = "TH" Then
            myReportPath = Application.StartupPath + "\ReportsTH"
            ControlBtnLang.Image = Bitmap.FromFile(IO.Path.Combine(Application.StartupPath, "Language", "th24.png"))
        End If
        If myLanguage = "EN" Then
            myReportPath = Application.StartupPath + "\ReportsEN"
            ControlBtnLang.Image = Bitmap.FromFile(IO.Path.Combine(Application.StartupPath, "Language", "us24.png"))
        End If
        If myLanguage = "OT" Then
            myReportPath = Application.StartupPath + "\ReportsOT"
            ControlBtnLang.Image = Bitmap.FromFile(IO.Path.Combine(Application.StartupPath, "Language", "ot24.png"))
        End If

        ReadLanguageFile()
    End Sub
    ''' <summary>
    ''' Sets tooltips and then, for languages other than TH, relabels controls from Frm_pos.ns. Each
    ''' comma-separated row is read as tag, control or key name, unused, TH text, EN text, OT text.
    ''' Unlike ReadProgramOptionFile, this method has no Catch, so an error here reaches the caller.
    ''' </summary>
    Private Sub ReadLanguageFile()
        Dim FileName As String
        Dim StrLine As String
        Dim MyStrCol() As String
        Dim Xdata As String
        Dim Xtext As String
        Dim SR As StreamReader

        ' For Thai, only the four tooltips are set and the method returns before opening the file.
        ' Controls therefore keep their design-time texts and the m*Msg fields are not loaded
        ' here.
        If myLanguage = "TH" Then
            ToolTip.SetToolTip(Me.BtnSmartcard, "ข้อมูลลูกค้า")
            ToolTip.SetToolTip(Me.BtnKey, "Visual Keyboard")
            ToolTip.SetToolTip(Me.BtnClearinput, "ล้างข้อความ")
            ToolTip.SetToolTip(Me.BtnLotno, "ปรับปรุงสินค้า Lot No.")

            Exit Sub
        Else 'EN, OT
            'เอาภาษาอังกฤษใส่เป็น default
            ToolTip.SetToolTip(Me.BtnSmartcard, "A/R Code")
            ToolTip.SetToolTip(Me.BtnKey, "Visual Keyboard")
            ToolTip.SetToolTip(Me.BtnClearinput, "Clear text")
            ToolTip.SetToolTip(Me.BtnLotno, "Product Lot No.")
        End If

        FileName = Application.StartupPath + "\Language\Frm_pos.ns"

        If Not File.Exists(FileName) Then Exit Sub

        SR = File.OpenText(FileName)
        Try
            StrLine = SR.ReadLine
            Do Until StrLine Is Nothing
                ' Splitting on every comma means a text containing a comma is cut short, and any
                ' row with fewer than six fields throws IndexOutOfRangeException when column 5 is
                ' read for OT.
                MyStrCol = Split(StrLine, ",")
                Xtext = Trim(MyStrCol(0))
                ' If myLanguage is not EN or OT at this point, Xdata stays empty and matched
                ' controls are given a blank Text.
                Xdata = ""

                If myLanguage = "TH" Then
                    Xdata = Trim(MyStrCol(3))
                End If
                If myLanguage = "EN" Then
                    Xdata = Trim(MyStrCol(4))
                End If
                If myLanguage = "OT" Then
                    Xdata = Trim(MyStrCol(5))
                End If

                ' Control names in column 1 are trimmed before they are compared. A name that
                ' matches nothing is silently ignored.
                If Xtext = "TBN" Then
                    If Trim(MyStrCol(1)) = "ToolsBtnCancelsale" Then ToolsBtnCancelsale.Text = Xdata
                    If Trim(MyStrCol(1)) = "ToolsBtnDropsale" Then ToolsBtnDropsale.Text = Xdata
                    If Trim(MyStrCol(1)) = "ToolsBtnRecallsale" Then ToolsBtnRecallsale.Text = Xdata
                    If Trim(MyStrCol(1)) = "ToolsBtnSaletype" Then ToolsBtnSaletype.Text = Xdata
                    If Trim(MyStrCol(1)) = "ToolsBtnTaxtype" Then ToolsBtnTaxtype.Text = Xdata
                    If Trim(MyStrCol(1)) = "ToolsBtnPricetype" Then ToolsBtnPricetype.Text = Xdata
                    If Trim(MyStrCol(1)) = "ToolsBtnOpencashdrawer" Then ToolsBtnOpencashdrawer.Text = Xdata
                End If

                If Xtext = "BTN" Then
                    If Trim(MyStrCol(1)) = "BtnSeek" Then BtnSeek.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnUsercount" Then BtnUsercount.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnReduceitem" Then BtnReduceitem.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnArcode" Then BtnArcode.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnPersoncode" Then BtnPersoncode.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnReduceall" Then BtnReduceall.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnRecivemoney" Then BtnRecivemoney.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnQuan" Then BtnQuan.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnPrice" Then BtnPrice.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnDeleteitem" Then BtnDeleteitem.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnDeleteAll" Then BtnDeleteAll.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnUp" Then BtnUp.Text = Xdata
                    If Trim(MyStrCol(1)) = "BtnDown" Then BtnDown.Text = Xdata
                End If

                If Xtext = "LAB" Then
                    If Trim(MyStrCol(1)) = "LbInput" Then LbInput.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbInput" Then LbInput.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbPartNo" Then LbPartNo.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbQuan" Then LbQuan.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbDrop" Then LbDrop.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbDocno" Then LbDocno.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbDays" Then LbDays.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbTimes" Then LbTimes.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbArcode" Then LbArcode.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbArname" Then LbArname.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbPromotioncode" Then LbPromotioncode.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbTaxtype" Then LbTaxtype.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbArpricetype" Then LbArpricetype.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbSaletype" Then LbSaletype.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbPerson" Then LbPerson.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbTotalamount" Then LbTotalamount.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbTotalamount" Then LbTotalamount.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbTotalreducemoney" Then LbTotalreducemoney.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbTotalpromotion" Then LbTotalpromotion.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbTotaltrade" Then LbTotaltrade.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbTotaltax" Then LbTotaltax.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbTotalall" Then LbTotalall.Text = Xdata
                    If Trim(MyStrCol(1)) = "LbShowPoint" Then LbShowPoint.Text = Xdata
                End If

                If Xtext = "GRD" Then
                    ' GRD rows are passed whole to ShowLangGrid together with the form and
                    ' GridView, so the column layout of those rows is whatever that method
                    ' expects.
                    ShowLangGrid(Me, GridView, MyStrCol)
                End If

                If Xtext = "MSG" Then
                    ' MSG keys are compared untrimmed, unlike control names, so " NDB" with a
                    ' leading space matches nothing. WAN3 fills mClosesaleMsg rather than a
                    ' numbered warning field.
                    If MyStrCol(1) = "NDB" Then mConnectMsg = ShowLangMSG(MyStrCol(1), MyStrCol)
                    If MyStrCol(1) = "ERR" Then mErrorMsg = ShowLangMSG(MyStrCol(1), MyStrCol)
                    If MyStrCol(1) = "CNL" Then mCancelMsg = ShowLangMSG(MyStrCol(1), MyStrCol)
                    If MyStrCol(1) = "DEL" Then mDeleteMsg = ShowLangMSG(MyStrCol(1), MyStrCol)
                    If MyStrCol(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(MyStrCol(1), MyStrCol)
                    If MyStrCol(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(MyStrCol(1), MyStrCol)
                    If MyStrCol(1) = "WAN3" Then mClosesaleMsg = ShowLangMSG(MyStrCol(1), MyStrCol)
                    If MyStrCol(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(MyStrCol(1), MyStrCol)
                    If MyStrCol(1) = "SALE1" Then mSaleMsg1 = ShowLangMSG(MyStrCol(1), MyStrCol)
                    If MyStrCol(1) = "SALE2" Then mSaleMsg2 = ShowLangMSG(MyStrCol(1), MyStrCol)
                    If MyStrCol(1) = "SALE3" Then mSaleMsg3 = ShowLangMSG(MyStrCol(1), MyStrCol)
                    If MyStrCol(1) = "SALE4" Then mSaleMsg4 = ShowLangMSG(MyStrCol(1), MyStrCol)
                End If

                StrLine = SR.ReadLine
                ' As in the options file, a blank line ends the file early.
                If Trim(StrLine).Length = 0 Then Exit Do
            Loop
            SR.Close()

        Finally
            If Not SR Is Nothing Then SR.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Picks a layout from the primary screen width using strict bounds. Widths of 800 or less, and
    ''' exactly 1025, 1281, 1367, 1601 or 1602, fall into no band and leave the designer layout
    ''' unchanged. For example, 1280 hides Stcode, shows SN and sets the picture to half the panel
    ''' width minus 200. Only widths above 1281 show the Stcode column.
    ''' </summary>
    Private Sub SetScreen()
        Dim xpic As Integer = 1024
        If (Screen.PrimaryScreen.Bounds.Width > 800 And Screen.PrimaryScreen.Bounds.Width < 1025) Then
            GridView.Columns.ColumnByName("Stcode").Visible = False
            GridView.Columns.ColumnByName("SN").Visible = False
            xpic = 1024
            PictureShow.Visible = False
        End If

        If (Screen.PrimaryScreen.Bounds.Width > 1025 And Screen.PrimaryScreen.Bounds.Width < 1281) Then
            GridView.Columns.ColumnByName("Stcode").Visible = False
            GridView.Columns.ColumnByName("SN").Visible = True
            xpic = 1280
            ' PanelInfo.Width / 2 is a Double that VB rounds when it assigns it to Width. With a
            ' 1000-pixel panel this gives 500 - 200 = 300.
            PictureShow.Width = PanelInfo.Width / 2 - 200
            PictureShow.SizeMode = PictureBoxSizeMode.CenterImage
            PictureShow.Visible = True
        End If

        If (Screen.PrimaryScreen.Bounds.Width > 1281 And Screen.PrimaryScreen.Bounds.Width < 1367) Then
            GridView.Columns.ColumnByName("Stcode").Visible = True
            GridView.Columns.ColumnByName("SN").Visible = True
            xpic = 1366
            PictureShow.Width = PanelInfo.Width / 2 - 150
            PictureShow.Height = PanelInfo.Height
            PictureShow.SizeMode = PictureBoxSizeMode.CenterImage
            PictureShow.Visible = True
        End If

        If (Screen.PrimaryScreen.Bounds.Width > 1367 And Screen.PrimaryScreen.Bounds.Width < 1601) Then
            GridView.Columns.ColumnByName("Stcode").Visible = True
            GridView.Columns.ColumnByName("SN").Visible = True
            xpic = 1600
            PictureShow.Width = (PanelInfo.Width / 2) - 25
            PictureShow.Height = PanelInfo.Height
            PictureShow.SizeMode = PictureBoxSizeMode.CenterImage
            PictureShow.Visible = True
        End If

        ' On the widest screens, the picture fills the panel except for a 330-pixel strip. With a
        ' 1900-pixel panel the picture is 1570 wide.
        If (Screen.PrimaryScreen.Bounds.Width > 1602) Then
            GridView.Columns.ColumnByName("Stcode").Visible = True
            GridView.Columns.ColumnByName("SN").Visible = True
            xpic = 1600
            PictureShow.Width = (PanelInfo.Width) - 330
            PictureShow.Height = PanelInfo.Height
            PictureShow.SizeMode = PictureBoxSizeMode.CenterImage
            PictureShow.Visible = True
        End If
    End Sub

End Class
