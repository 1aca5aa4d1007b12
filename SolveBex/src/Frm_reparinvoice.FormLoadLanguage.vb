' Localizes the repair invoice form and sizes it for one of two layouts when it loads. The load
' handler runs in a fixed order: language files, caption capture, permission check, layout, then
' field reset. Both language readers parse comma-separated lines. Each line's first field is a
' control tag that chooses a helper to apply the text. The FHD reader targets TabControlFHD and
' adds fixed Thai or English labels for the yearly summary charts.
Imports System
Imports System.IO
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports System.Drawing.Printing
Imports DevExpress.XtraCharts
Imports Microsoft.Office.Interop


Partial Public Class Frm_reparinvoice
    Inherits System.Windows.Forms.Form

    Private Sub Frm_reparinvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        ' The caption is saved only after SetLanguage has run, so mFormtext holds whatever title
        ' the language pass left.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub

    ''' <summary>
    ''' Only "ORG" and "FHD" are handled. Any other myFormSize value keeps the designer size and
    ''' leaves the FHD tab as designed.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            GroupBox1.Size = New System.Drawing.Size(510, 484)
            ProgressBar.Location = New System.Drawing.Point(8, 496)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            GroupBox1.Size = New System.Drawing.Size(510, 753)
            ProgressBar.Location = New System.Drawing.Point(8, 765)
            ' Shows the year in the Buddhist era when the clock reports a Gregorian year. For
            ' example, 2024 is below 2500, so it becomes 2567. A year already at 2500 or above is
            ' shown unchanged.
            If DateTime.Now.Year < 2500 Then
                TxtYear.Text = DateTime.Now.Year + 543
            Else
                TxtYear.Text = DateTime.Now.Year
            End If
            SetLanguageFHD()
            ClearChart()
        End If
    End Sub


    ''' <summary>
    ''' Returns quietly if the Name + "FHD.ns" file is missing. In that case the file-driven texts
    ''' stay as designed, and the fixed labels below are skipped as well.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim pos As Integer = 0
        Dim line As String = ""
        Dim mypath As String = Application.StartupPath + "\Language\" + Me.Name + "FHD.ns"
        If Not File.Exists(mypath) Then Exit Sub
        Using reader As StreamReader = File.OpenText(mypath)
            line = reader.ReadLine
            While Not (line Is Nothing)
                Dim word() As String = Split(line, ",")
                Dim myobj As String = Trim(word(0))
                ' The tag in word(0) is trimmed before matching. A line with an unknown tag is
                ' ignored.
                If myobj = "LAB" Or myobj = "BTN" Or myobj = "CHB" Or myobj = "TOT" Or myobj = "GRB" Or myobj = "TAB" Then ShowLangText(Me, TabControlFHD, ToolTip, word)
                If myobj = "RBT" Then ShowLangRadio(Me, TabControlFHD, word)
                If myobj = "CMB" Then ShowLangCombo(Me, TabControlFHD, word)
                If myobj = "FRM" Then ShowLangForm(Me, word)
                If myobj = "TST" Or myobj = "TSP" Then ShowLangToolStrip(Me, word)
                line = reader.ReadLine
                ' Reading stops at the first blank line, not only at end of file. Trim turns the
                ' Nothing returned at end of file into an empty string, so both cases exit here.
                If Trim(line).Length = 0 Then Exit While
            End While
            reader.Close()
        End Using
        ' Any language other than "TH" gets the English texts.
        If myLanguage = "TH" Then
            LbCountdocno.Text = "จำนวนใบแจ้งหนี้ประจำปี"
            LbTotalall.Text = "ยอดเงินใบแจ้งหนี้ประจำปี"
            LbYear.Text = "ข้อมูลประจำปี"
            ' Titles.Item(0) needs each chart to already have at least one title.
            CType(ChartMonthlycount.Titles.Item(0), Title).Text = "สรุปจำนวนใบแจ้งหนี้ประจำปี"
            CType(ChartMonthlyamount.Titles.Item(0), Title).Text = "สรุปยอดเงินใบแจ้งหนี้ประจำปี"
        Else
            LbCountdocno.Text = "Annual Invoice Count"
            LbTotalall.Text = "Total Annual Invoiced Amount"
            LbYear.Text = "Yearly Data"
            CType(ChartMonthlycount.Titles.Item(0), Title).Text = "Annual Invoice Count Summary"
            CType(ChartMonthlyamount.Titles.Item(0), Title).Text = "Annual Invoiced Amount Summary"
        End If
    End Sub

    ''' <summary>
    ''' Reads Name + ".ns" against the main TabControl, with the same tag dispatch as the FHD
    ''' reader. It also handles MSG lines.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mypath As String
        mypath = Application.StartupPath + "\Language\" + Me.Name + ".ns"
        If Not File.Exists(mypath) Then Exit Sub
        Using reader As StreamReader = File.OpenText(mypath)
            Dim Line As String = reader.ReadLine
            While Not (Line Is Nothing)
                Dim word() As String = Split(Line, ",")
                Dim myobj As String = Trim(word(0))
                If myobj = "LAB" Or myobj = "BTN" Or myobj = "CHB" Or myobj = "TOT" Or myobj = "GRB" Or myobj = "TAB" Then ShowLangText(Me, TabControl, ToolTip, word)
                If myobj = "RBT" Then ShowLangRadio(Me, TabControl, word)
                If myobj = "CMB" Then ShowLangCombo(Me, TabControl, word)
                If myobj = "FRM" Then ShowLangForm(Me, word)
                If myobj = "TST" Or myobj = "TSP" Then ShowLangToolStrip(Me, word)
                ' MSG lines must carry a subtype in word(1). WAN, NFD and ERR fill the warning,
                ' not-found and error message fields. Any other subtype is ignored.
                If myobj = "MSG" Then
                    If word(1) = "WAN" Then mWarningMsg = ShowLangMSG(word(1), word)
                    If word(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(word(1), word)
                    If word(1) = "ERR" Then mErrorMsg = ShowLangMSG(word(1), word)
                End If
                Line = reader.ReadLine
                If Trim(Line).Length = 0 Then Exit While
            End While
            reader.Close()
        End Using
    End Sub


End Class
