' Sets up the form when it loads by building language resources for its tab and grid controls,
' calling the language and clearing routines, hiding three grid columns, and running a search
' straight away when automatic seeking is on.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports Microsoft.Office.Interop

Partial Public Class Frm_seekstcard
    Inherits System.Windows.Forms.Form

#Region "LOAD"
    Private Sub Frm_seekstcard_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        myModule.CreateLanguageFileWithGrid(Me, Me.TabControl, Me.GridControl)
        Call SetLanguage()
        Call ClearText()
        ' The columns are looked up by field name, so each name must exist in the grid, or the
        ' lookup returns Nothing and setting Visible throws.
        Me.GridView.Columns("Stremains").Visible = False
        Me.GridView.Columns("Remain").Visible = False
        Me.GridView.Columns("Remainall").Visible = False
        myFormParameterStrA = ""
        ' Only the exact value "Y" starts the search during load.
        If mySeekauto = "Y" Then
            Call SeekData()
        End If
        ' Focus is set last, so the search box gets the cursor after any automatic search.
        Me.TxtSeek.Focus()
    End Sub
#End Region

End Class
