' On load, builds and applies the language text, keeps the title in mFormtext, checks permissions,
' then lays out and clears the form, with the layout chosen by myFormSize.
Imports MySql.Data.MySqlClient
Imports System.Management
Imports System.Drawing.Printing

Partial Public Class Frm_reparcard
    Inherits System.Windows.Forms.Form

    Private Sub Frm_reparcard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub

    ''' <summary>
    ''' Any myFormSize other than "ORG" or "FHD" leaves the designer layout unchanged.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            GroupBox1.Size = New Size(510, 485)
            ProgressBar.Location = New Point(6, 497)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            GroupBox1.Size = New Size(510, 753)
            ProgressBar.Location = New Point(6, 765)

            ' Adds 543 unless the clock already reports 2500 or later, so 2024 shows as 2567.
            If Now.Year < 2500 Then
                TxtYear.Text = Now.Year + 543
            Else
                TxtYear.Text = Now.Year
            End If
            SetLanguageFHD()
            ClearChart()
        End If
    End Sub

End Class
