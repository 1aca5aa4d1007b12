' On load, the form calls five setup routines in a fixed order, passing itself and its tab and
' grid controls to the first.
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Frm_adjustprice
    Inherits System.Windows.Forms.Form

    Private Sub Frm_adjustprice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, Me.TabControl, Me.GridControl)
        Call SetLanguage()
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub

End Class
