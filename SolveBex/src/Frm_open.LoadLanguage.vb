' Prepares this form when it loads: it hides controls by version, edition and branch setting,
' builds the language file from the form and its grid, applies translated texts from a
' comma-separated ".ns" file, then lays the form out for one of two screen sizes. Frm_open_Load
' fixes the order of these steps. In full-HD mode, Formsizemode also calls SetLanguageFHD, which
' reads a second file for the extra tab control and seek grid. Message texts read from the main
' file are stored in the form's m-prefixed message fields.
Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

#Region "Event"
    Private Sub Frm_open_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the version is "SS", the barcode button is hidden before any language or layout
        ' step runs.
        If myVersion = "SS" Then
            BtnBarcode.Visible = False
        End If
        ' The language file is created from the form and grid before SetLanguage reads it back.
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        SetEdition()
        ' When myWorkBranch is "Y", the Locationcode column stays visible but cannot be edited or
        ' focused.
        If myWorkBranch = "Y" Then
            With GridView.Columns.Item("Locationcode")
                .OptionsColumn.AllowEdit = False : .OptionsColumn.AllowFocus = False
            End With
        End If
        ' mFormtext is read after the language and edition passes, so it holds the caption as it
        ' stands once the file has been applied.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub

#End Region

#Region "Function"
    ''' <summary>
    ''' Only "ORG" and "FHD" change the layout; any other value keeps the designer size. In FHD the
    ''' grid grows from 332 to 604 pixels high, and the add and remove buttons and the total box
    ''' move down by the same 272 pixels (485 to 757) so they stay below it.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New Size(978, 332)
            BtnAddItem.Location = New Point(10, 485)
            BtnRemoveItem.Location = New Point(43, 485)
            LbTotalamount.Location = New Point(783, 491)
            TxtTotalamount.Location = New Point(858, 487)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New Size(978, 604)
            ' The full-HD panel starts with an empty seek box.
            TxtSeekopen.Text = ""
            BtnAddItem.Location = New Point(10, 757)
            BtnRemoveItem.Location = New Point(43, 757)
            LbTotalamount.Location = New Point(783, 763)
            TxtTotalamount.Location = New Point(858, 759)
            ' Both ends of the date range start at the current date and time.
            TxtBeginday.DateTime = Now
            TxtEndday.DateTime = Now
            ' The second language file is applied only in full-HD mode, before SetTempSeek runs.
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
    Private Sub SetLanguage() 'Set Language for this form
        ' The path comes from the form's Name, so this form reads
        ' StartupPath\Language\Frm_open.ns. If the file is missing, nothing happens and the
        ' designer texts stay.
        Dim FilePath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(FilePath) = False Then
        Else
            Using reader As System.IO.StreamReader = System.IO.File.OpenText(FilePath)
                Dim line As String = reader.ReadLine
                Dim FileItem() As String
                Dim ItemCode As String
                Do Until line Is Nothing
                    ' Each line is a comma-separated record. Field 0, trimmed, is the item code,
                    ' and the whole array goes to the matching ShowLang helper, which reads the
                    ' remaining fields.
                    FileItem = Split(line, ",")
                    ItemCode = Trim(FileItem(0))
                    ' These codes are handled with the main TabControl and the ToolTip, so
                    ' controls on tab pages and their tooltips can be reached.
                    If ItemCode = "LAB" Or ItemCode = "BTN" Or ItemCode = "CHB" Or ItemCode = "TOT" Or ItemCode = "GRB" Or ItemCode = "TAB" Then 'Label text, Button, Checkbox, Column Header Text
                        ShowLangText(Me, TabControl, ToolTip, FileItem)
                    End If
                    If ItemCode = "RBT" Then 'Radio
                        ShowLangRadio(Me, TabControl, FileItem)
                    End If
                    If ItemCode = "FRM" Then 'Form text
                        ShowLangForm(Me, FileItem)
                    End If
                    If ItemCode = "TST" Or ItemCode = "TSP" Then 'Toolstrip text
                        ShowLangToolStrip(Me, FileItem)
                    End If
                    If ItemCode = "GRD" Then 'Grid text
                        ShowLangGrid(Me, GridView, FileItem)
                    End If
                    ' For MSG lines, field 1 picks which message field receives the ShowLangMSG
                    ' result. It is compared untrimmed, and any other sub-code is ignored. A
                    ' repeated sub-code overwrites the earlier text.
                    If ItemCode = "MSG" Then 'Message text
                        If FileItem(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "EDT" Then
                            mEditMsg = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "DEL" Then
                            mDeleteMsg = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN1" Then
                            mWarningMsg1 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN2" Then
                            mWarningMsg2 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN3" Then
                            mWarningMsg3 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN4" Then
                            mWarningMsg4 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN5" Then
                            mWarningMsg5 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN6" Then
                            mWarningMsg6 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN7" Then
                            mWarningMsg7 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN8" Then
                            mWarningMsg8 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN9" Then
                            mWarningMsg9 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN10" Then
                            mWarningMsg10 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN11" Then
                            mWarningMsg11 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN12" Then
                            mWarningMsg12 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "WAN13" Then
                            mWarningMsg13 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "DUPST" Then
                            mDupMsg2 = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(FileItem(1), FileItem)
                        End If
                        If FileItem(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(FileItem(1), FileItem)
                        End If
                    End If

                    ' The next line is read at the bottom of the loop, so the first line is
                    ' handled by the read before the loop.
                    line = reader.ReadLine
                    ' Reading stops at the first blank or whitespace-only line. Trim of Nothing
                    ' gives an empty string, so the end of the file also leaves the loop here.
                    If Trim(line).Length = 0 Then Exit Do   'บรรทัดว่าง แสดงว่าจบการทำงาน
                Loop
                reader.Close()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Reads &lt;FormName&gt;FHD.ns in the same format as SetLanguage, but it targets TabControlFHD
    ''' and GridViewSeekopen and also accepts CMB combo entries. It has no MSG branch, so message
    ''' texts come only from the main file.
    ''' </summary>
    Private Sub SetLanguageFHD() 'Set Language for this form
        Dim TabLabelText As String
        Dim PageNo As Integer = 0
        TabLabelText = ""
        Dim FilePath As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If System.IO.File.Exists(FilePath) = False Then
        Else
            Using reader As System.IO.StreamReader = System.IO.File.OpenText(FilePath)
                Dim line As String = reader.ReadLine
                Dim FileItem() As String
                Dim ItemCode As String
                Do Until line Is Nothing
                    FileItem = Split(line, ",")
                    ItemCode = Trim(FileItem(0))
                    If ItemCode = "LAB" Or ItemCode = "BTN" Or ItemCode = "CHB" Or ItemCode = "TOT" Or ItemCode = "GRB" Or ItemCode = "TAB" Then 'Label text, Button, Checkbox, Column Header Text
                        ShowLangText(Me, TabControlFHD, ToolTip, FileItem)
                    End If
                    If ItemCode = "RBT" Then 'Radio
                        ShowLangRadio(Me, TabControlFHD, FileItem)
                    End If
                    If ItemCode = "CMB" Then 'Combo
                        ShowLangCombo(Me, TabControlFHD, FileItem)
                    End If
                    If ItemCode = "FRM" Then 'Form text
                        ShowLangForm(Me, FileItem)
                    End If
                    If ItemCode = "TST" Or ItemCode = "TSP" Then 'Toolstrip text
                        ShowLangToolStrip(Me, FileItem)
                    End If
                    If ItemCode = "GRD" Then 'Grid text
                        ShowLangGrid(Me, GridViewSeekopen, FileItem)
                    End If

                    line = reader.ReadLine
                    ' The same stop rule applies: the first empty line ends the file's records.
                    If Trim(line).Length = 0 Then Exit Do   'บรรทัดว่าง แสดงว่าจบการทำงาน
                Loop
                reader.Close()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' In edition "L", the SNshow and Locationcode columns are hidden. This runs after SetLanguage,
    ''' so any visibility set by the language pass is overridden for these two columns.
    ''' </summary>
    Private Sub SetEdition()
        'Set by edition
        If myEdition = "L" Then
            Dim c1 As DevExpress.XtraGrid.Columns.GridColumn = GridView.Columns.Item("SNshow")
            Dim c2 As DevExpress.XtraGrid.Columns.GridColumn = GridView.Columns.Item("Locationcode")
            c1.Visible = False
            c2.Visible = False
        End If
    End Sub

#End Region

End Class
