' On load, the form runs its language setup, keeps its title in mFormtext, calls CleckPermission
' and ClearText, then sizes itself from myFormSize and shows or hides TabControlFHD.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports System.IO.File
Imports System.IO.Stream
Imports Microsoft.Office.Interop.Excel

Partial Public Class Frm_usercode
    Inherits System.Windows.Forms.Form

    Private Sub Frm_usercode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        ' Read after both language calls, so mFormtext holds whatever title they left on the form.
        mFormtext = Me.Text

        Call CleckPermission()
        Call ClearText()

        Call Formsizemode()

    End Sub
    Private Sub Formsizemode()
        ' Any myFormSize other than ORG or FHD leaves the size and TabControlFHD visibility
        ' unchanged.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True

            Call SetLanguageFHD()
            Call SetTempSeek()
        End If
    End Sub

End Class
