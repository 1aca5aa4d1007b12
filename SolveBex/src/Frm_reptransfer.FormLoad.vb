' Prepares the form when it loads by building and applying language text, saving the caption,
' checking permission, laying out controls for the size mode in myFormSize and clearing inputs, in
' that order.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Partial Public Class Frm_reptransfer
    Inherits System.Windows.Forms.Form

#Region "Main Form Event"

    Private Sub Frm_reptransfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myModule.CreateLanguageFileNoGrid(Me, Me.TabControl)
        SetLanguage()
        ' Taken after SetLanguage, so mFormtext holds the caption as translated.
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Only "ORG" and "FHD" change the layout; any other value leaves the designer sizes as they
    ''' are.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            Me.TabControlFHD.Visible = False
            Me.ProgressBar.Location = New Point(6, 497)
            Me.GroupBoxConditionhead.Size = New Size(510, 485)

        ElseIf myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            Me.TabControlFHD.Visible = True
            Me.ProgressBar.Location = New Point(6, 765)
            Me.GroupBoxConditionhead.Size = New Size(510, 753)
            ' Set year 
            If Date.Now.Year < 2500 Then
                ' A calendar year below 2500 gets 543 added, so 2024 shows as 2567; 2500 or higher
                ' is used unchanged.
                Me.TxtSaleyear.Text = Date.Now.Year + 543
            Else
                Me.TxtSaleyear.Text = Date.Now.Year
            End If
            ClearChart()
            SetLanguageFHD()
        End If
    End Sub

#End Region

End Class
