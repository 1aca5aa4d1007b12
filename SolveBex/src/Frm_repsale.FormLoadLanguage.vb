' Loads the sales-report form by applying localized text from a per-form language file, then
' checking permissions, choosing a layout and clearing inputs, in that order. Frm_repsale_Load
' drives the sequence. SetLanguage reads comma-separated lines whose first field is a control-kind
' code and passes each line to a shared helper, keeping message strings in form fields for later
' use. Formsizemode picks one of two fixed layouts from myFormSize.
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports System.IO

Partial Public Class Frm_repsale
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repsale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        ' Captured after SetLanguage, so the stored title is the translated one when a language
        ' file exists.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
    ''' <summary>
    ''' Any myFormSize other than "ORG" or "FHD" leaves the designer layout untouched.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New Point(6, 498)
            ProgressBar1.Location = New Point(6, 498)
            GroupBoxConditionhead.Size = New Size(510, 485)
            GroupBoxTabpage2.Size = New Size(510, 485)
            RectangleShape1.Size = New Size(451, 478)
            RectangleShape2.Size = New Size(451, 478)
        End If

        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New Point(6, 768)
            ProgressBar1.Location = New Point(6, 768)
            GroupBoxConditionhead.Size = New Size(510, 756)
            GroupBoxTabpage2.Size = New Size(510, 756)
            RectangleShape1.Size = New Size(451, 748)
            RectangleShape2.Size = New Size(451, 748)

            ' Years below 2500 get 543 added, so 2024 shows as 2567; a year already at or above
            ' 2500 is used unchanged.
            If Date.Now.Year < 2500 Then
                TxtSaleyear.Text = Date.Now.Year + 543
            Else
                TxtSaleyear.Text = Date.Now.Year
            End If

            ' Only the FHD layout runs this extra language pass and the chart reset.
            SetLanguageFHD()
            ClearChart()
        End If
    End Sub

    Private Sub SetLanguage()
        Dim myFileName As String = Application.StartupPath & "\Language\" & Name & ".ns"
        ' When the file is absent, the controls keep their designer text and the message fields
        ' stay as they were.
        If Not File.Exists(myFileName) Then
        Else

            Using Reader As StreamReader = File.OpenText(myFileName)

                Dim Line As String
                Dim value As String
                Dim myCtrl() As String
                Line = Reader.ReadLine
                ' Both combo lists are emptied before any line is read, whatever the file holds.
                ComboSaletype.Items.Clear()
                ComboTaxtype.Items.Clear()
                Do Until Line Is Nothing

                    myCtrl = Split(Line, ",")
                    value = Trim(myCtrl(0))
                    If value = "LAB" Or value = "BTN" Or value = "CHB" Or value = "TOT" Or value = "GRB" Or value = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, myCtrl)
                    End If
                    If value = "RBT" Then
                        ShowLangRadio(Me, TabControl, myCtrl)
                    End If
                    If value = "CMB" Then
                        ShowLangCombo(Me, TabControl, myCtrl)
                    End If
                    If value = "FRM" Then
                        ShowLangForm(Me, myCtrl)
                    End If
                    If value = "TST" Or value = "TSP" Then
                        ShowLangToolStrip(Me, myCtrl)
                    End If
                    If value = "MSG" Then
                        ' MSG lines need a second field naming the message key; keys other than
                        ' WAN1, WAN2, DUP, NFD and ERR are ignored.
                        If myCtrl(1) = "WAN1" Then
                            mWarningMsg1 = ShowLangMSG(myCtrl(1), myCtrl)
                        End If
                        If myCtrl(1) = "WAN2" Then
                            mWarningMsg2 = ShowLangMSG(myCtrl(1), myCtrl)
                        End If
                        If myCtrl(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(myCtrl(1), myCtrl)
                        End If
                        If myCtrl(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(myCtrl(1), myCtrl)
                        End If
                        If myCtrl(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(myCtrl(1), myCtrl)
                        End If

                    End If
                    Line = Reader.ReadLine
                    ' Reading stops at end of file or at the first blank or whitespace-only line,
                    ' so lines after a blank one are never applied.
                    If Trim(Line).Length = 0 Then Exit Do
                Loop
                Reader.Close()
            End Using
        End If

    End Sub

End Class
