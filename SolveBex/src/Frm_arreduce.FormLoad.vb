' On load, runs language setup and then saves the caption it leaves, followed by permission,
' sizing and clearing calls.
Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    Private Sub Frm_arreduce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        mFormtext = Text
        CleckPermission()
        Formsizemode()
        ClearText()

    End Sub

End Class
