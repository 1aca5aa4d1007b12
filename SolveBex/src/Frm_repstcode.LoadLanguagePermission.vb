' Prepares the stock report form when it loads: it applies translated captions and message strings
' from a language file for this form, reads the current user's permission row for this form, sizes
' the layout for the configured screen mode and resets the condition controls. Load runs these
' steps in a fixed order. SetLanguage must come before CleckPermission because the error message
' it loads is the prefix for any database error shown there. Shared state such as myLanguage,
' myFormSize, myDatabasetype, the shared connection and command, and the message strings is read
' or written directly rather than passed between methods. ClearText is also the handler for the
' toolbar clear button, so loading and clearing leave the same defaults.
Partial Public Class Frm_repstcode
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repstcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        ' Captions are applied before mFormtext is captured, so the saved title is whatever text
        ' the form carries after the language file has been read.
        SetLanguage()

        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()

        ' The two radio buttons are hidden only when myVersion is exactly SS; any other value
        ' keeps their designer visibility.
        If myVersion = "SS" Then
            RadioButton17.Visible = False
            RadioButton18.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Only ORG and FHD change the layout; any other myFormSize keeps the designer size and leaves
    ''' the statistics tab as designed.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)

            TabControlFHD.Visible = False

            ProgressBar.Location = New Point(8, 497)

            GroupBoxConditionhead.Size = New Size(510, 485)


        End If
        If myFormSize = "FHD" Then

            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True

            ProgressBar.Location = New Point(8, 768)

            GroupBoxConditionhead.Size = New Size(510, 756)

            ' Years below 2500 get 543 added, so 2024 shows as 2567; a clock that already reports
            ' 2500 or more is shown unchanged.
            If Date.Now.Year < 2500 Then
                TxtSaleyear.Text = Date.Now.Year + 543
            Else
                TxtSaleyear.Text = Date.Now.Year
            End If

            ' The chart reset and FHD captions run only in this branch, which is the only one that
            ' shows the statistics tab.
            ClearChart()
            SetLanguageFHD()
        End If
    End Sub
    Private Sub SetLanguage()

        Dim mFolderlang As String
        mFolderlang = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        ' Without a language file, the designer text and empty message strings stay as they are,
        ' and the price type combo items are not cleared.
        If Not IO.File.Exists(mFolderlang) Then
            Exit Sub
        End If

        Dim TextLine As String
        Using sr As IO.StreamReader = IO.File.OpenText(mFolderlang)
            ComboPricetype.Items.Clear()
            TextLine = sr.ReadLine

            Do While Not (TextLine Is Nothing)
                Dim fBase() As String
                ' Each line is comma separated with the control-type key first, and the ShowLang
                ' helpers receive the whole split line.
                fBase = Split(TextLine, ",")
                Dim key As String
                Key = Trim(fBase(0))

                'ถ้าเป็น Button
                If key = "LAB" Or key = "BTN" Or key = "CHB" Or key = "TOT" Or key = "GRB" Or key = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, fBase)
                End If
                If key = "RBT" Then
                    ShowLangRadio(Me, TabControl, fBase)
                End If
                If key = "CMB" Then
                    ShowLangCombo(Me, TabControl, fBase)
                End If
                If key = "FRM" Then
                    ShowLangForm(Me, fBase)
                End If
                If key = "TST" Or key = "TSP" Then
                    ShowLangToolStrip(Me, fBase)
                End If
                If key = "MSG" Then
                    ' A MSG line must carry a second field naming the message. Codes not listed
                    ' here are ignored, and a repeated code overwrites the earlier text.
                    If fBase(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(fBase(1), fBase)
                    End If
                    If fBase(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(fBase(1), fBase)
                    End If
                    If fBase(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(fBase(1), fBase)
                    End If
                    If fBase(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(fBase(1), fBase)
                    End If
                    If fBase(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(fBase(1), fBase)
                    End If
                    If fBase(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(fBase(1), fBase)
                    End If
                    If fBase(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(fBase(1), fBase)
                    End If
                    If fBase(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(fBase(1), fBase)
                    End If
                End If

                ' Reading stops at end of file, because Trim turns Nothing into an empty string.
                ' It also stops at the first blank or whitespace-only line, so lines after a gap
                ' are never applied.
                TextLine = sr.ReadLine
                'ถ้า - จบไฟล์จน ReadLine ได้ค่าว่าง (255 ~ 1280)
                If Trim(TextLine).Length = 0 Then Exit Do
            Loop

            ' close the stream  
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' These captions are hard-coded rather than read from the language file, and any myLanguage
    ''' other than TH gets English. Each chart must already have at least one title, since Titles(0)
    ''' is written.
    ''' </summary>
    Private Sub SetLanguageFHD()
        If myLanguage = "TH" Then
            TabPage4.Text = "ข้อมูลเชิงสถิติ"
            LbTotalstock.Text = "จำนวนสินค้าทั้งหมด"
            LbTotalcutY.Text = "จำนวนสินค้าที่ตัดสต็อก"
            LbTotalcutN.Text = "จำนวนสินค้าทั้งหมดที่ไม่ตัดสต็อก"
            LbSaleyear.Text = "ข้อมูลประจำปี"

            ChartTopsaleProductCount.Titles(0).Text = "สรุป 5 อันดับสินค้าขายดี (จำนวนที่ขาย)"
            ChartTopsaleProductAmount.Titles(0).Text = "สรุป 5 อันดับสินค้าขายดี (มูลค่าที่ขาย)"

        Else
            TabPage4.Text = "Statistical Data"
            LbTotalstock.Text = "Total Product"
            LbTotalcutY.Text = "Total Stock-Deducted Product"
            LbTotalcutN.Text = "Total Non-Stock Deducted Product"
            LbSaleyear.Text = "Yearly Data"

            ChartTopsaleProductCount.Titles(0).Text = "Top 5 Best-Selling Products (By Quantity Sold)"
            ChartTopsaleProductAmount.Titles(0).Text = " Top 5 Best-Selling Products (By Sales Revenue)"

        End If

    End Sub
    ''' <summary>
    ''' The provider classes are chosen from myDatabasetype before connecting. A type outside the
    ''' three cases leaves the previous myConn and myCmd in place.
    ''' </summary>
    Private Sub CleckPermission()
        'กำหนดขึ้นมาก่อนว่าเป็น database แบบไหน
        Select Case myDatabasetype
            Case DatabaseType.AccessDB
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case DatabaseType.SQLServer
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DatabaseType.MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim strSql As String = ""
        Dim objFrm As String
        objFrm = Me.Name

        Try
            With myConn
                ' The shared connection is closed first because ConnectionString cannot be changed
                ' while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strSql = "Select * From Permission Where Usercode=@Usercode "
            strSql &= "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                ' Parameters are added in the same order they appear in the SQL, which matters for
                ' OleDb because it binds by position rather than by name. Appending an empty
                ' string turns Nothing into an empty string.
                .Parameters.AddWithValue("@Usercode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", objFrm & "")
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is used. With no row, neither toolbar item is changed
            ' and the form stays open.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mCanopen = mySqldr("Canopen").ToString.ToUpper
                mCanprint = mySqldr("Canprint").ToString.ToUpper
                mCandesign = mySqldr("Candesign").ToString.ToUpper

                ' Only an exact N after upper-casing disables an item; an empty or null column
                ' becomes an empty string and leaves the item enabled.
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False

                ' Close is posted with BeginInvoke so it runs after Load has finished, rather than
                ' closing the form from inside its own Load handler.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

            End If
            myConn.Close()


        Catch ex As Exception
            ' mErrorMsg comes from the language file, so the prefix is empty when no file or ERR
            ' line was found.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Restores the condition panel to its default layout: a single begin date, the begin and end
    ''' range boxes, and every group, brand, class, color and location filter hidden.
    ''' </summary>
    Private Sub ClearText()
        LbFirstday.Visible = False
        LbBeginday.Visible = True
        LbEndday.Visible = False

        LbMultibegin.Visible = True
        LbMultiend.Visible = True

        LbPrice.Visible = False

        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False

        ' Positions are reset along with visibility, so the panel has the same layout after every
        ' clear.
        LbMultibegin.Location = New Point(590, 59)
        LbMultiend.Location = New Point(590, 85)

        LbMonth.Visible = False
        LbYears.Visible = False

        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtBeginday.Visible = True
        TxtEndday.Visible = False

        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True

        TxtMultibegin.Location = New Point(697, 56)
        TxtMultiend.Location = New Point(697, 82)

        TxtYear.Visible = False
        ' TxtYear gets the calendar year as is, unlike TxtSaleyear, which is shifted in FHD mode.
        TxtYear.Text = Year(Date.Now)

        Dim mYear As String = ""
        If Year(Date.Now) < 2500 Then
            mYear = Year(Date.Now) + 543
        Else
            mYear = Year(Date.Now)
        End If


        ComboPricetype.Visible = False
        ' Index 0 requires the price type combo to hold at least one item at this point.
        ComboPricetype.SelectedIndex = 0

        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False

        ComboMonth.Visible = False
        ' Month runs from 1 to 12, so January selects index 0 and December index 11, which means
        ' the combo needs twelve entries.
        ComboMonth.SelectedIndex = Date.Now.Month - 1

        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False
        BtnSeekBegin.Location = New Point(857, 54)
        BtnSeekEnd.Location = New Point(857, 80)

        ChkTransaction.Checked = True
        ChkTransaction.Visible = True

        ChkTransaction.Location = New Point(697, 108)

        ChkQuan.Checked = True
        ChkQuan.Visible = False

        ProgressBar.Visible = True
        ProgressBar.Value = 0

        ' The lookup lists are refilled on every clear, not only when the form loads.
        SetStgroupcode()
        SetBrandcode()
        SetClasscode()
        SetColorcode()
        SetLocationcode()

        ' This is set last, after every control and lookup list has been reset.
        RadioButton1.Checked = True

    End Sub

End Class
