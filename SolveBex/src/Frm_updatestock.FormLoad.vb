' Runs the form's setup on load, calling the language, permission, sizing, clearing and
' location-code helpers in a fixed order, and lays out the controls for the ORG or FHD size mode.
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraWaitForm
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class Frm_updatestock
    Inherits System.Windows.Forms.Form

    Private Sub Frm_updatestock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' Captured after SetLanguage, so it holds the title text as set at that point.
        mFormtext = Text
        CleckPermission()
        Formsizemode()
        ClearText()
        SetLocationcodeCard()
    End Sub
    Private Sub Formsizemode()
        ' Any myFormSize other than ORG or FHD leaves the designer sizes and TabControlFHD
        ' visibility unchanged.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            GridControl.Size = New System.Drawing.Size(982, 419)
            ProgressBar.Location = New System.Drawing.Point(77, 495)
            BtnAddItem.Location = New System.Drawing.Point(6, 489)
            BtnRemoveItem.Location = New System.Drawing.Point(39, 489)
            TabControlFHD.Visible = False
        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New System.Drawing.Size(982, 684)
            ProgressBar.Location = New System.Drawing.Point(77, 760)
            BtnAddItem.Location = New System.Drawing.Point(6, 754)
            BtnRemoveItem.Location = New System.Drawing.Point(39, 754)
            ' The FHD-only helpers run only in this mode, after TabControlFHD is made visible.
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
End Class
