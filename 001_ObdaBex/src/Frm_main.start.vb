Imports System.IO
Imports System.Globalization

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ' These open forms of the lookups part; their bodies are in Frm_main.lookups.vb, which joins
    ' the build with those forms.
    Partial Private Sub ShowLanguageForm()
    End Sub
    Partial Private Sub ShowSnForm()
    End Sub
    Partial Private Sub ShowLotnumberForm()
    End Sub

End Class
