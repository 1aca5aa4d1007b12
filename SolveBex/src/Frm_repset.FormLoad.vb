' Prepares the report form on load: translates its text, keeps the translated caption, checks
' permissions, sizes the layout for the configured screen mode and clears the inputs.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports System.Drawing.Printing

Partial Public Class Frm_repset
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, Me.TabControl)
        SetLanguage()
        ' Read after SetLanguage, so the kept caption is the translated one.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub

    Private Sub Formsizemode()
        ' Values other than "ORG" or "FHD" leave the designer layout unchanged.
        If myModule.myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            Me.TabControlFHD.Visible = False
            Me.ProgressBar.Location = New Point(6, 497)
            Me.GroupBoxConditionhead.Size = New Size(510, 485)
        End If
        If myModule.myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            Me.TabControlFHD.Visible = True
            Me.ProgressBar.Location = New Point(6, 765)
            Me.GroupBoxConditionhead.Size = New Size(510, 753)
            ' Years below 2500 get 543 added, so 2024 shows as 2567.
            If Date.Now.Year < 2500 Then
                Me.TxtSaleyear.Text = CStr(Date.Now.Year + 543)
            Else
                Me.TxtSaleyear.Text = CStr(Date.Now.Year)
            End If
            ClearChart()
            SetLanguageFHD()
        End If
    End Sub
End Class
