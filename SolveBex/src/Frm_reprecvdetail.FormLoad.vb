' On load, runs the form's setup calls in a fixed order, then sizes the layout from myFormSize,
' and fills a default year and clears the chart only in the FHD layout.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraCharts
Partial Public Class Frm_reprecvdetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mFormtext is read from Me.Text only after SetLanguage has run.
    ''' </summary>
    Private Sub Frm_reprecvdetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileNoGrid(Me, Me.TabControl)
        Call SetLanguage()
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub
    Private Sub Formsizemode()
        ' A myFormSize other than exactly ORG or FHD leaves the designer layout unchanged.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            Me.TabControlFHD.Visible = False
            ProgressBar.Location = New Point(6, 498)
            GroupBoxConditionhead.Size = New Size(510, 485)
        End If

        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            Me.TabControlFHD.Visible = True
            ProgressBar.Location = New Point(6, 768)
            GroupBoxConditionhead.Size = New Size(510, 756)

            ' Years below 2500 get 543 added, so 2024 shows as 2567; Option Strict Off lets the
            ' integer go into Text.
            If Date.Now.Year < 2500 Then
                Me.TxtRecvyear.Text = Date.Now.Year + 543
            Else
                Me.TxtRecvyear.Text = Date.Now.Year
            End If


            Call SetLanguageFHD()
            Call ClearChart()
        End If
    End Sub

End Class
