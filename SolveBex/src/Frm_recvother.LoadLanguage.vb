' Partial form class that sets up the receiving form when it loads: it applies language files,
' edition and branch rules to the grid, and fits the layout to the configured screen size. Load
' runs the setup in a fixed order. SetLanguage and SetEdition run before Formsizemode, and only
' the "FHD" layout reads a second language file for the search tab. Both language readers parse
' comma-separated lines whose first field is a tag. Each tag sends the line to a shared ShowLang
' helper, or, for "MSG", into the form's message fields.
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    Private Sub Frm_recvother_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myVersion = "SS" Then
            BtnBarcode.Visible = False
        End If
        ' This runs before SetLanguage, so the language file setup happens before any translated
        ' text is read.
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        SetEdition()
        ' The branch check comes after SetEdition. With edition "L", the Locationcode column is
        ' already hidden, and this only also blocks editing and focus on it.
        If myWorkBranch = "Y" Then
            With GridView.Columns("Locationcode")
                .OptionsColumn.AllowEdit = False
                .OptionsColumn.AllowFocus = False
            End With
        End If
        ' The caption is saved only after SetLanguage has processed any "FRM" line, so mFormtext
        ' holds the caption as it stands after the language file.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub

    ''' <summary>
    ''' Only "ORG" and "FHD" change the layout. Any other myFormSize value keeps the designer sizes
    ''' and leaves TabControlFHD as designed.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New Size(978, 332)
            BtnAddItem.Location = New Point(10, 485)
            BtnRemoveItem.Location = New Point(43, 485)
            LbTotalamount.Location = New Point(790, 491)
            TxtTotalamount.Location = New Point(865, 488)

        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New Size(978, 601)
            ' The search box is cleared and both dates are set to today before SetTempSeek runs,
            ' so the search tab always starts from the same state.
            TxtSeekrecvother.Text = ""
            BtnAddItem.Location = New Point(10, 757)
            BtnRemoveItem.Location = New Point(43, 757)
            LbTotalamount.Location = New Point(790, 762)
            TxtTotalamount.Location = New Point(865, 759)
            TxtBeginday.DateTime = DateTime.Now
            TxtEndday.DateTime = DateTime.Now
            SetLanguageFHD()
            Call SetTempSeek()
        End If
    End Sub
    Private Sub SetLanguage()
        Dim MyFile As String
        Dim LineText As String
        Dim Parts() As String
        Dim ID As String
        ' The file is named after the form, for example Frm_recvother.ns in the Language folder.
        ' If it is missing, the designer texts stay unchanged.
        MyFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If Not System.IO.File.Exists(MyFile) Then
            Exit Sub
        End If
        Using DL As System.IO.StreamReader = System.IO.File.OpenText(MyFile)
            LineText = DL.ReadLine
            ' Only the first field is trimmed to get the tag. Lines with unknown tags are skipped
            ' without error.
            Do While LineText IsNot Nothing
                Parts = Split(LineText, ",")
                ID = Trim(Parts(0))
                If ID = "LAB" Or ID = "BTN" Or ID = "CHB" Or ID = "TOT" Or ID = "GRB" Or ID = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, Parts)
                End If
                If ID = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, Parts)
                End If
                If ID = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, Parts)
                End If
                If ID = "FRM" Then
                    Call ShowLangForm(Me, Parts)
                End If
                If ID = "TST" Or ID = "TSP" Then
                    Call ShowLangToolStrip(Me, Parts)
                End If
                If ID = "GRD" Then
                    Call ShowLangGrid(Me, GridView, Parts)
                End If
                ' The second field, untrimmed, chooses the message slot. For example,
                ' "MSG,ADD,..." sets mAddMsg. A key that matches no slot leaves every message
                ' field unchanged.
                If ID = "MSG" Then
                    If Parts(1) = "ADD" Then mAddMsg = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "EDT" Then mEditMsg = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "DEL" Then mDeleteMsg = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "WAN5" Then mWarningMsg5 = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "WAN7" Then mWarningMsg7 = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "WAN8" Then mWarningMsg8 = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "DUP" Then mDupMsg = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "DUPST" Then mDupMsg2 = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "ERR" Then mErrorMsg = ShowLangMSG(Parts(1), Parts)
                    If Parts(1) = "DUPIMP" Then mDupImport = ShowLangMSG(Parts(1), Parts)
                End If
                LineText = DL.ReadLine
                ' Reading stops at the first blank line, so any lines after it are ignored. At end
                ' of file, ReadLine returns Nothing, Trim turns it into an empty string, and the
                ' loop also ends here.
                If Trim(LineText).Length = 0 Then
                    Exit Do
                End If
            Loop
            DL.Close()
        End Using

    End Sub

    Private Sub SetLanguageFHD()
        Dim MyFile As String
        Dim LineText As String
        Dim i As Integer = 0
        Dim Name2 As String = ""
        Dim Parts() As String
        Dim ID As String

        ' This reads the separate "FHD.ns" file. It is called only from the FHD layout branch.
        MyFile = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"

        If Not System.IO.File.Exists(MyFile) Then
            Exit Sub
        End If
        Using DL As System.IO.StreamReader = System.IO.File.OpenText(MyFile)
            LineText = DL.ReadLine
            ' The same tag dispatch as SetLanguage, but aimed at TabControlFHD and the search grid
            ' GridViewSeekrecvother. "MSG" lines are not handled here, so messages come only from
            ' the main file.
            Do While LineText IsNot Nothing
                Parts = Split(LineText, ",")
                ID = Trim(Parts(0))
                If ID = "LAB" Or ID = "BTN" Or ID = "CHB" Or ID = "TOT" Or ID = "GRB" Or ID = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, Parts)
                End If
                If ID = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, Parts)
                End If
                If ID = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, Parts)
                End If
                If ID = "FRM" Then
                    Call ShowLangForm(Me, Parts)
                End If
                If ID = "TST" Or ID = "TSP" Then
                    Call ShowLangToolStrip(Me, Parts)
                End If
                If ID = "GRD" Then
                    Call ShowLangGrid(Me, GridViewSeekrecvother, Parts)
                End If
                LineText = DL.ReadLine
                If Trim(LineText).Length = 0 Then
                    Exit Do
                End If
            Loop
            DL.Close()
        End Using

    End Sub
    Private Sub SetEdition()
        ' Edition "L" hides the SNshow and Locationcode columns in the main grid. These lookups by
        ' name assume both columns exist.
        If myEdition = "L" Then
            Dim col1 As DevExpress.XtraGrid.Columns.GridColumn = GridView.Columns("SNshow")
            Dim col2 As DevExpress.XtraGrid.Columns.GridColumn = GridView.Columns("Locationcode")
            col1.Visible = False
            col2.Visible = False
        End If
    End Sub


End Class
