' Sets the form up on load: applies language text, records its caption, checks permission, picks
' one of two fixed layouts, then clears inputs.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class Frm_repstcodeanalysis
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repstcodeanalysis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()

        ' Taken after SetLanguage, so it stores the caption as it stands at that point.
        mFormtext = Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub


    Private Sub Formsizemode()
        ' Only "ORG" or "FHD" change the layout; any other value keeps the designer sizes and
        ' skips the steps below.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New Point(8, 497)
            GroupBox1.Size = New Size(510, 485)

        ElseIf myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New Point(8, 768)
            GroupBox1.Size = New Size(510, 756)
            ' A year below 2500 gets 543 added, e.g. 2024 becomes 2567; a year of 2500 or more is
            ' written unchanged.
            If (DateTime.Now.Year < 2500) = True Then
                TxtSaleyear.Text = CStr(DateTime.Now.Year + 543)
            Else
                TxtSaleyear.Text = CStr(DateTime.Now.Year)
            End If

            ClearChart()
            SetLanguageFHD()
        End If

    End Sub


End Class
