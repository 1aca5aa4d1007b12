' Runs the form's startup steps in a fixed order when it loads, recording the caption on the way.
Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

#Region "Load"
    Private Sub Frm_apreduce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' Read after SetLanguage runs, so mFormtext keeps the caption as SetLanguage left it.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
#End Region
End Class
