' Runs when the cash sales report form loads: it applies language text, records the caption,
' checks permission, sets the form size and clears the fields.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Partial Public Class Frm_repsalecash
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repsalecash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myModule.CreateLanguageFileNoGrid(Me, Me.TabControl)
        setLanguage()

        ' The caption is read after setLanguage has run, so mFormtext holds whatever title that
        ' call left.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()

        ClearText()
    End Sub

End Class
