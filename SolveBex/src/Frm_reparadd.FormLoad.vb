' On load, sets the language text, stores the title, runs the permission check, sizes the layout
' for the screen mode and clears the inputs; FHD mode also fills the year and readies the chart.
Partial Public Class Frm_reparadd
    Inherits System.Windows.Forms.Form

    Private Sub Frm_reparadd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()


    End Sub
    Private Sub Formsizemode()
        ' Only "ORG" and "FHD" change the layout; any other value keeps the designer sizes.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            GroupBox1.Size = New System.Drawing.Size(510, 485)
            ProgressBar.Location = New Point(6, 497)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            GroupBox1.Size = New System.Drawing.Size(510, 754)
            ProgressBar.Location = New Point(6, 766)
            ' Years below 2500 get 543 added, so 2024 shows as 2567; later years show unchanged.
            If Date.Now.Year < 2500 Then
                TxtYear.Text = Date.Now.Year + 543
            Else
                TxtYear.Text = Date.Now.Year
            End If
            Call SetLanguageFHD()
            Call ClearChart()
        End If
    End Sub
End Class
