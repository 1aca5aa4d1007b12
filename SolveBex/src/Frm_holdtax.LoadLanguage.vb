' Applies translated captions and message texts to the form from comma-separated language files in
' the Language folder, then checks permissions, picks a window size and clears inputs. Load calls
' these steps in a fixed order. In "FHD" mode a second tab set is shown, both date pickers are set
' to now, and a second language file is read. In each file, a line's first field picks its
' handler.
Partial Public Class Frm_holdtax
    Inherits System.Windows.Forms.Form

    Private Sub Frm_holdtax_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        ' This captures Me.Text only after SetLanguage has run, so it holds whatever caption the
        ' language lines left.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub

    ''' <summary>
    ''' If myFormSize is neither "ORG" nor "FHD", the size and TabControlFHD visibility stay as
    ''' designed.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)

            TabControlFHD.Visible = False
        End If

        If myFormSize = "FHD" Then
            Me.Size = New size(1755, 880)

            TabControlFHD.Visible = True
            TxtBeginday.DateTime = DateTime.Now
            TxtEndday.DateTime = DateTime.Now
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub

    Private Sub SetLanguage()
        Dim mFileName As String
        Dim oLine As String
        Dim mData() As String
        Dim mControlType As String

        ' The path is, for example, the startup folder plus "\Language\" plus the form's Name plus
        ' ".ns". If no such file exists, nothing is translated.
        mFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(mFileName) = False Then Exit Sub

        Using inFile As System.IO.StreamReader = System.IO.File.OpenText(mFileName)
            oLine = inFile.ReadLine

            Do Until oLine Is Nothing
                ' Fields are split on every comma with no quoting, so a comma inside translated
                ' text splits that text into extra fields.
                mData = Split(oLine, ",")
                mControlType = Trim(mData(0))

                If (mControlType = "LAB") Or (mControlType = "BTN") Or (mControlType = "CHB") Or _
                (mControlType = "TOT") Or (mControlType = "GRB") Or (mControlType = "TAB") Then
                    ShowLangText(Me, TabControl, ToolTip, mData)
                End If

                If mControlType = "RBT" Then ShowLangRadio(Me, TabControl, mData)
                If mControlType = "CMB" Then ShowLangCombo(Me, TabControl, mData)
                If mControlType = "FRM" Then ShowLangForm(Me, mData)
                If (mControlType = "TST") Or (mControlType = "TSP") Then ShowLangToolStrip(Me, mData)
                ' The second field is the message key. Unmatched keys are ignored, and a repeated
                ' key overwrites the earlier text. An MSG line with no second field throws when
                ' mData(1) is read.
                If mControlType = "MSG" Then
                    If mData(1) = "ADD" Then mAddMsg = ShowLangMSG(mData(1), mData)
                    If mData(1) = "EDT" Then mEditMsg = ShowLangMSG(mData(1), mData)
                    If mData(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mData(1), mData)
                    If mData(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mData(1), mData)
                    If mData(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mData(1), mData)
                    If mData(1) = "NFD2" Then mNotFoundMsg2 = ShowLangMSG(mData(1), mData)
                    If mData(1) = "DUP" Then mDupMsg = ShowLangMSG(mData(1), mData)
                    If mData(1) = "ERR" Then mErrorMsg = ShowLangMSG(mData(1), mData)
                End If
                oLine = inFile.ReadLine
                ' Reading stops at the first blank or whitespace-only line, so any entries after
                ' it are skipped. At end of file, ReadLine returns Nothing, Trim turns that into
                ' an empty string, and the loop exits here.
                If Trim(oLine).Length = 0 Then Exit Do
            Loop
            inFile.Close()
        End Using
    End Sub

    Private Sub SetLanguageFHD()
        Dim ocount As Integer = 0
        Dim mFileName As String
        Dim oLine As String
        Dim oDummy As String = ""
        Dim mData() As String
        Dim mControlType As String

        ' The file name is the form name plus "FHD.ns". Its entries target TabControlFHD, and it
        ' adds GRD lines for GridViewSeekholdtax. MSG lines are not read here, so message texts
        ' come only from the plain .ns file.
        mFileName = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If System.IO.File.Exists(mFileName) = False Then Exit Sub

        Using inFile As System.IO.StreamReader = System.IO.File.OpenText(mFileName)
            oLine = inFile.ReadLine

            Do Until oLine Is Nothing
                mData = Split(oLine, ",")
                mControlType = Trim(mData(0))

                If (mControlType = "LAB") Or (mControlType = "BTN") Or (mControlType = "CHB") Or _
                    (mControlType = "TOT") Or (mControlType = "GRB") Or (mControlType = "TAB") Then
                    ShowLangText(Me, TabControlFHD, ToolTip, mData)
                End If
                If mControlType = "RBT" Then ShowLangRadio(Me, TabControlFHD, mData)
                If mControlType = "CMB" Then ShowLangCombo(Me, TabControlFHD, mData)
                If mControlType = "FRM" Then ShowLangForm(Me, mData)
                If (mControlType = "TST") Or (mControlType = "TSP") Then ShowLangToolStrip(Me, mData)
                If mControlType = "GRD" Then ShowLangGrid(Me, GridViewSeekholdtax, mData)
                oLine = inFile.ReadLine

                If Trim(oLine).Length = 0 Then Exit Do
            Loop
            inFile.Close()
        End Using
    End Sub

End Class
