' Prepares the form on load: applies language text, saves the translated caption, checks
' permissions, then lays out the window for the chosen screen-size mode.
Partial Public Class Frm_repapreduce
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repapreduce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            GroupBox1.Size = New Size(510, 485)
            ProgressBar.Location = New Point(6, 497)
        End If
        ' Any mode other than these two keeps the designer layout.
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            GroupBox1.Size = New Size(510, 753)
            ProgressBar.Location = New Point(6, 765)
            ' Years below 2500 get 543 added, so 2024 shows 2567; a year already at or above 2500
            ' is shown unchanged.
            If Date.Now.Year < 2500 Then
                TxtYear.Text = Date.Now.Year + 543
            Else
                TxtYear.Text = Date.Now.Year
            End If
            SetLanguageFHD()
            ClearChart()

        End If

    End Sub

End Class
