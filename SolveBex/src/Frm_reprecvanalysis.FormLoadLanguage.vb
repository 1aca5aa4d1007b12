' Sets the form up when it loads: captions come from a per-form language file, then permissions,
' layout and cleared inputs follow. Layout depends on the shared myFormSize setting. "ORG" gives a
' compact window with the FHD tabs hidden. "FHD" gives a larger window, shows those tabs, fills a
' default year and loads FHD captions and an empty chart. SetLanguage reads the comma-separated
' file line by line and hands each line to a helper chosen by its first field.
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient

Partial Public Class Frm_reprecvanalysis
    Inherits System.Windows.Forms.Form

#Region "Frm_reprecvanalysis_Load"
    Private Sub Frm_reprecvanalysis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        ' Read after SetLanguage, so any caption the language file applied is what gets kept.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
#End Region

#Region "Formsizemode"
    Private Sub Formsizemode()
        ' Any other myFormSize value leaves the designer layout as it is.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New Point(6, 498)
            GroupBox1.Size = New Size(510, 485)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New Point(6, 768)
            GroupBox1.Size = New Size(510, 756)
            ' Years below 2500 are taken as Gregorian and shifted by 543, so 2024 becomes 2567.
            If Date.Now.Year < 2500 Then
                TxtRecvyear.Text = CStr(Date.Now.Year + 543)
            Else
                TxtRecvyear.Text = CStr(Date.Now.Year)
            End If
            SetLanguageFHD()
            ClearChart()
        End If
    End Sub
#End Region

#Region "SetLanguage"
    Private Sub SetLanguage()
        Dim file As String
        Dim mystring As String
        Dim myArr() As String
        Dim mystr As String
        file = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(file) Then
        Else
            Using objReader As IO.StreamReader = IO.File.OpenText(file)
                ' Cleared only when the file exists, so a missing file leaves their items
                ' untouched.
                ComboStgroupcode.Items.Clear()
                ComboTop.Items.Clear()
                mystring = objReader.ReadLine()
                Do While Not mystring Is Nothing
                    myArr = Split(mystring, ",")
                    mystr = Trim(myArr(0))
                    If mystr = "LAB" Or mystr = "BTN" Or mystr = "CHB" Or mystr = "TOT" Or mystr = "GRB" Or mystr = "TAB" Then ShowLangText(Me, TabControl, ToolTip, myArr)
                    If mystr = "RBT" Then ShowLangRadio(Me, TabControl, myArr)
                    If mystr = "CMB" Then ShowLangCombo(Me, TabControl, myArr)
                    If mystr = "FRM" Then ShowLangForm(Me, myArr)
                    If mystr = "TST" Or mystr = "TSP" Then ShowLangToolStrip(Me, myArr)
                    If mystr = "MSG" Then
                        ' The second field names the message kind, and only WAN, NFD and ERR are
                        ' stored.
                        If myArr(1) = "WAN" Then mWarningMsg = ShowLangMSG(myArr(1), myArr)
                        If myArr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(myArr(1), myArr)
                        If myArr(1) = "ERR" Then mErrorMsg = ShowLangMSG(myArr(1), myArr)
                    End If
                    mystring = objReader.ReadLine()
                    ' A blank line stops reading, and so does end of file, because Trim of Nothing
                    ' gives an empty string.
                    If Trim(mystring).Length = 0 Then Exit Do Else Continue Do
                Loop
                objReader.Close()
            End Using
        End If
    End Sub
#End Region

End Class
