' Sets up the import form when it loads: it builds and applies language text, records the caption,
' runs the permission check and clears the inputs. It then resizes and repositions the main
' controls for one of two fixed layouts chosen by myFormSize.
Imports System.Math
Imports System.Data.OleDb
Partial Public Class Frm_importdata
    Inherits System.Windows.Forms.Form

    Private Sub Frm_importdata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '++++++++++++++++CreateLanguageFileNoGrid++++++++++++++++++
        CreateLanguageFileNoGrid(Me, TabControl1)
        SetLanguage()
        ' The caption is read only after SetLanguage runs, so mFormtext holds whatever title that
        ' call leaves.
        mFormtext = Me.Text
        CleckPermission()
        ClearText()

        '++++++++++++++++CreateLanguageFileNoGrid++++++++++++++++++
        Formsizemode()
    End Sub

    ''' <summary>
    ''' Matches are exact, case-sensitive string comparisons, and any other myFormSize value keeps
    ''' the designer layout.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControl.Size = New Size(1004, 408)
            ProgressBar.Location = New Point(3, 506)
            ProgressBar.Size = New Size(990, 10)
            LbSelectfilecode.Location = New Point(18, 10)
            TxtSelectcode.Location = New Point(21, 52)
            TxtSelectcode.Size = New Size(401, 20)
            BtnFilePath.Location = New Point(433, 47)
            LbSelectdatatype.Location = New Point(501, 10)
            ChbSt.Location = New Point(517, 32)
            ChbAr.Location = New Point(517, 55)
            ChbAp.Location = New Point(517, 79)
            PictureOK.Location = New Point(721, 32)
            LbError.Location = New Point(792, 52)
        End If

        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControl.Size = New Size(1735, 670)
            ProgressBar.Location = New Point(3, 770)
            ProgressBar.Size = New Size(1725, 10)
            LbSelectfilecode.Location = New Point(54, 23)
            TxtSelectcode.Location = New Point(57, 52)
            TxtSelectcode.Size = New Size(558, 20)
            ' The button keeps an 11-pixel gap after the text box in both layouts: 21+401=422 →
            ' 433, and 57+558=615 → 626.
            BtnFilePath.Location = New Point(626, 47)
            ' The data-type group moves right by exactly 337 pixels (501→838, 517→854, 721→1058,
            ' 792→1129), so its internal spacing and vertical positions match the other layout.
            LbSelectdatatype.Location = New Point(838, 10)
            ChbSt.Location = New Point(854, 32)
            ChbAr.Location = New Point(854, 55)
            ChbAp.Location = New Point(854, 79)
            PictureOK.Location = New Point(1058, 32)
            LbError.Location = New Point(1129, 52)
        End If


    End Sub

End Class
