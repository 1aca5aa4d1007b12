' Loads the form's display texts from per-form language files and sizes the form for one of two
' layouts. On load, a language file is generated for the form and its card grid. The main language
' file then relabels controls, grids and combos and fills the message strings, and the title is
' saved before permissions, edition, layout and field clearing run. In the FHD layout a second
' language file is read for the extra tab control and seek grid after the main file, so its lines
' are applied last. Both readers share one line format: comma-separated fields whose first field,
' trimmed, picks the handler.
Imports System.Drawing.Image
Imports VideoGrabberNET4
Imports System.IO
Imports System.Drawing.Drawing2D
Partial Public Class Frm_stcode
    Inherits System.Windows.Forms.Form

    Private Sub Frm_stcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControlStcard)
        SetLanguage()
        ' Captured after SetLanguage so a FRM line in the main file is reflected, but before
        ' Formsizemode, so a FRM line in the FHD file does not change the saved title.
        mFormtext = Text

        CleckPermission()
        SetEdition()
        Formsizemode()
        ClearText()
        ' The combos hold what the language file left in them, or their designer items if that
        ' file is missing. RemoveAt needs at least four cost types and three SN types or it
        ' throws; index 3 drops the fourth cost type and index 2 the third SN type.
        If myVersion = "SS" Then
            ComboCosttype.Items.RemoveAt(3)
            ComboSNtype.Items.RemoveAt(2)
        End If


    End Sub
    Private Sub Formsizemode()
        ' Any value other than ORG or FHD leaves the designer sizes and the FHD tab control's
        ' visibility as they are.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New Size(980, 172)
            GridControlStcard.Size = New Size(978, 397)
            GridControlStdoclink.Size = New Size(978, 425)

        End If

        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True

            ' Runs after SetLanguage from the load handler, so FHD-file texts overwrite earlier
            ' ones for any control both files name.
            SetLanguageFHD()
            SetTempSeek()
            GridControl.Size = New Size(980, 435)
            GridControlStcard.Size = New Size(978, 677)
            GridControlStdoclink.Size = New Size(978, 691)

        End If
    End Sub
    Private Sub SetLanguage()
        Dim TextLine, FileName As String
        Dim p, q As Integer
        p = 0
        TextLine = ""
        FileName = Application.StartupPath & "\Language\" & Name & ".ns"
        ' With no file nothing is changed, and the combos keep their designer items.
        If Not System.IO.File.Exists(FileName) Then

        Else
            ' Emptied before any line is read, so whatever this file's lines put in these combos
            ' replaces their designer items.
            ComboStminus.Items.Clear()
            ComboSNtype.Items.Clear()
            ComboCuttype.Items.Clear()
            ComboCosttype.Items.Clear()
            Using objReader As StreamReader = System.IO.File.OpenText(FileName)
                TextLine = objReader.ReadLine
                While Not TextLine Is Nothing
                    Dim s() As String
                    s = Split(TextLine, ",")
                    ' Only the type code is trimmed; later fields reach the handlers as written,
                    ' so a key such as " ADD" with a leading space would not match the MSG checks
                    ' below.
                    Dim TextType As String = Trim(s(0))
                    If TextType = "LAB" Or TextType = "BTN" Or TextType = "CHB" Or TextType = "TOT" Or TextType = "GRB" Or TextType = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, s)
                    End If
                    If TextType = "RBT" Then
                        ShowLangRadio(Me, TabControl, s)
                    End If
                    If TextType = "CMB" Then
                        ShowLangCombo(Me, TabControl, s)
                    End If
                    If TextType = "FRM" Then
                        ShowLangForm(Me, s)
                    End If

                    If TextType = "TST" Or TextType = "TSP" Then
                        ShowLangToolStrip(Me, s)
                    End If
                    If TextType = "GRD" Then
                        ShowLangGrid(Me, GridView, s)
                    End If
                    If TextType = "GRDC" Then
                        ShowLangGrid(Me, GridViewStcard, s)
                    End If
                    If TextType = "GRDL" Then
                        ShowLangGrid(Me, GridViewStdoclink, s)
                    End If
                    If TextType = "MSG" Then
                        ' MSG lines need a second field naming the message key, for example
                        ' MSG,DUP,... stores the handler's result in mDupMsg; an unrecognised key
                        ' is ignored.
                        If s(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(s(1), s)
                        End If
                        If s(1) = "EDT" Then
                            mEditMsg = ShowLangMSG(s(1), s)
                        End If
                        If s(1) = "DEL" Then
                            mDeleteMsg = ShowLangMSG(s(1), s)
                        End If
                        If s(1) = "WAN" Then
                            mWarningMsg = ShowLangMSG(s(1), s)
                        End If
                        If s(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(s(1), s)
                        End If
                        If s(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(s(1), s)
                        End If
                        If s(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(s(1), s)
                        End If
                        If s(1) = "WANPD" Then
                            mWarningPDMsg = ShowLangMSG(s(1), s)
                        End If
                        If s(1) = "WANCT" Then
                            mWarningCountMsg = ShowLangMSG(s(1), s)
                        End If
                        If s(1) = "WANGP" Then
                            mWarningPDgroupMsg = ShowLangMSG(s(1), s)
                        End If
                        If s(1) = "CLP" Then
                            mClearPicMsg = ShowLangMSG(s(1), s)
                        End If

                    End If
                    TextLine = objReader.ReadLine
                    ' Reading stops at end of file, where Trim of Nothing gives an empty string,
                    ' or at the first blank line, so lines after a blank line are never applied.
                    If Trim(TextLine).Length = 0 Then Exit While
                End While
                objReader.Close()
            End Using

        End If

    End Sub
    ''' <summary>
    ''' Uses the same line format as SetLanguage but reads the FHD file and targets TabControlFHD,
    ''' with GRD lines going to the seek grid. GRDC, GRDL and MSG lines are ignored and no combo is
    ''' cleared.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim TextLine, FileName As String
        Dim p, q As Integer
        p = 0
        TextLine = ""
        FileName = Application.StartupPath & "\Language\" & Name & "FHD.ns"
        If Not System.IO.File.Exists(FileName) Then

        Else
            Using objReader As StreamReader = System.IO.File.OpenText(FileName)
                TextLine = objReader.ReadLine
                While Not TextLine Is Nothing
                    Dim s() As String
                    s = Split(TextLine, ",")
                    Dim TextType As String = Trim(s(0))
                    If TextType = "LAB" Or TextType = "BTN" Or TextType = "CHB" Or TextType = "TOT" Or TextType = "GRB" Or TextType = "TAB" Then
                        ShowLangText(Me, TabControlFHD, ToolTip, s)
                    End If
                    If TextType = "RBT" Then
                        ShowLangRadio(Me, TabControlFHD, s)
                    End If
                    If TextType = "CMB" Then
                        ShowLangCombo(Me, TabControlFHD, s)
                    End If
                    If TextType = "FRM" Then
                        ShowLangForm(Me, s)
                    End If

                    If TextType = "TST" Or TextType = "TSP" Then
                        ShowLangToolStrip(Me, s)
                    End If
                    If TextType = "GRD" Then
                        ShowLangGrid(Me, GridViewSeekstcode, s)
                    End If

                    TextLine = objReader.ReadLine
                    If Trim(TextLine).Length = 0 Then Exit While
                End While
                objReader.Close()
            End Using

        End If

    End Sub
End Class
