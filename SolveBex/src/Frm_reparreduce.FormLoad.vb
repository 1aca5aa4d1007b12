' On load, the form applies language text, checks permissions, sizes its controls for one of two
' screen modes and clears its entries.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports Stimulsoft.Base.Serializing
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dictionary
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.CrossTab
Imports Stimulsoft.Report.Export
Imports Stimulsoft.Report.Chart
Partial Public Class Frm_reparreduce
    Inherits System.Windows.Forms.Form

    Private Sub Frm_reparreduce_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, Me.TabControl)
        Call SetLanguage()
        ' This is captured after SetLanguage, so mFormtext holds the title as set for the current
        ' language.
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub

    Private Sub Formsizemode()
        ' A myFormSize other than ORG or FHD leaves the designer layout unchanged.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            Me.TabControlFHD.Visible = False
            Me.GroupBox1.Size = New System.Drawing.Size(510, 485)
            Me.ProgressBar.Location = New System.Drawing.Point(6, 497)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            Me.TabControlFHD.Visible = True
            Me.GroupBox1.Size = New System.Drawing.Size(510, 753)
            Me.ProgressBar.Location = New System.Drawing.Point(6, 765)
            ' A year under 2500 gets 543 added, so 2024 shows as 2567, while 2500 or later is
            ' shown as is; TxtYear is filled only in FHD mode.
            If Date.Now.Year < 2500 Then
                Me.TxtYear.Text = Date.Now.Year + 543
            Else
                Me.TxtYear.Text = Date.Now.Year
            End If
            Call SetLanguageFHD()
            Call ClearChart()
        End If
    End Sub
End Class
