' On load, the form applies its language text, records its title, runs the permission check, then
' lays itself out for the current size setting before clearing inputs. Only the "FHD" layout shows
' the second tab control, fills the year box and resets the chart.
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports DevComponents.DotNetBar
Partial Public Class Frm_repapadd
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repapadd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()

        ' Read after the language calls, so mFormtext keeps the title as it stands once they have
        ' run.
        mFormtext = Me.Text

        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub

    Private Sub Formsizemode()
        ' Any value other than "ORG" or "FHD" leaves the size and layout unchanged.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            Me.TabControlFHD.Visible = False

            GroupBox1.Size = New Size(510, 485)
            ProgressBar.Location = New Point(6, 497)

        ElseIf myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            Me.TabControlFHD.Visible = True

            GroupBox1.Size = New Size(510, 754)
            ProgressBar.Location = New Point(6, 766)
            ' Years below 2500 get 543 added, so 2024 shows as 2567; later years are shown
            ' unchanged.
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
