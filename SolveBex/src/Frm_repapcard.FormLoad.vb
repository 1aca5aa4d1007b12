' On load the form applies dictionary labels, keeps its caption in mFormtext, checks permissions,
' then lays itself out by myFormSize and clears its inputs.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors


Partial Public Class Frm_repapcard
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repapcard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Get label Language from Dictionary
        CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        mFormtext = Me.Text
        'For Check Permission Control 
        Call CleckPermission()
        'For Set Form Resolution
        Call Formsizemode()
        Call ClearText()
    End Sub

    Private Sub Formsizemode()
        ' Any value other than "ORG" or "FHD" leaves the designer layout and the year box
        ' untouched.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            GroupBox1.Size = New System.Drawing.Size(510, 485)
            ProgressBar.Location = New System.Drawing.Point(6, 497)
        End If

        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            GroupBox1.Size = New System.Drawing.Size(510, 753)
            ProgressBar.Location = New System.Drawing.Point(6, 765)
            ' Years below 2500 get 543 added, so 2024 shows as 2567; a year already at 2500 or
            ' more is shown unchanged.
            If Date.Now.Year < 2500 Then
                TxtYear.Text = CStr(Date.Now.Year + 543)
            Else
                TxtYear.Text = CStr(Date.Now.Year)
            End If

            ' Only the FHD layout sets its extra language and clears the chart.
            Call SetLanguageFHD()
            Call ClearChart()
        End If

    End Sub

End Class
