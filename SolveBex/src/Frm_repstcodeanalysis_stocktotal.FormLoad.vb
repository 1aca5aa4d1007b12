' Runs the form's startup sequence: it loads language text, keeps the window caption, checks
' permissions, lays out the form for the size mode in myFormSize, and clears the inputs. In "FHD"
' mode it also shows the extra tab, fills the sale year, clears the chart and applies the FHD
' language text.
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Export
Imports Stimulsoft.Report.Dictionary
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Base.Drawing
Imports Stimulsoft.Base
Partial Public Class Frm_repstcodeanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repstcodeanalysis_stocktotal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        ' The caption is read after SetLanguage, so any text that call sets is what gets kept.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
    Private Sub Formsizemode()
        ' Any value other than "ORG" or "FHD" leaves the designer layout unchanged.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            Me.TabControlFHD.Visible = False
            ProgressBar.Location = New Point(8, 497)
            GroupBox1.Size = New Size(510, 485)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            Me.TabControlFHD.Visible = True
            ProgressBar.Location = New Point(8, 768)
            GroupBox1.Size = New Size(510, 756)
            ' A year below 2500 is taken as Gregorian and shifted to the Buddhist era, e.g. 2024
            ' becomes 2567.
            If DateTime.Now.Year < 2500 Then
                Me.TxtSaleyear.Text = CStr(DateTime.Now.Year + 543)
            Else
                Me.TxtSaleyear.Text = CStr(DateTime.Now.Year)
            End If
            ClearChart()
            SetLanguageFHD()
        End If
    End Sub
End Class
