' On load, the form builds and applies its language resources, saves its title and condition label
' text, then runs the permission check, the layout sizing and the text clearing in that order.
' Formsizemode places the two grids, the condition label, both buttons and the progress bar at
' fixed pixel positions chosen by myFormSize.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Partial Public Class Frm_calcinvoice
    Inherits System.Windows.Forms.Form

    Private Sub Frm_calcinvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, Me.TabControl, Me.GridControl)
        SetLanguage()
        ' Read after SetLanguage, so mFormtext and mCondition hold the translated title and label
        ' text.
        mFormtext = Me.Text
        mCondition = LbCondition.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub

    Private Sub Formsizemode()
        ' Only the exact strings "ORG" and "FHD" change the layout; any other value keeps the
        ' designer sizes.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            Me.GridControl.Location = New Point(8, 48)
            Me.GridControl.Size = New Size(980, 179)
            Me.GridControlDetail.Location = New Point(8, 262)
            Me.GridControlDetail.Size = New Size(980, 229)
            Me.LbCondition.Location = New Point(558, 17)
            Me.BtnAddcard.Location = New Point(910, 6)
            Me.BtnRemoveItem.Location = New Point(8, 233)
            Me.ProgressBar.Location = New Point(6, 497)
            Me.ProgressBar.Size = New Size(982, 13)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            Me.GridControl.Location = New Point(8, 48)
            Me.GridControl.Size = New Size(1715, 340)
            ' In the larger layout both grids are 340 high, with the remove button between them at
            ' 394.
            Me.GridControlDetail.Location = New Point(8, 421)
            Me.GridControlDetail.Size = New Size(1715, 340)
            Me.LbCondition.Location = New Point(1293, 19)
            Me.BtnAddcard.Location = New Point(1645, 6)
            Me.BtnRemoveItem.Location = New Point(8, 394)
            Me.ProgressBar.Location = New Point(8, 767)
            Me.ProgressBar.Size = New Size(1715, 13)
        End If
    End Sub

End Class
