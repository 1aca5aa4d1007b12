' Dialog that collects a display option and a date range, then hands them back through the shared
' myFormParameterStrA to myFormParameterStrD variables before closing. Load applies the language
' file, resets the fields and blanks the shared values A to C, so they only hold something after
' Save is pressed. The combo's selection controls whether the date pickers are shown.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports System.IO
Public Class Frm_seekcalcarcard
    ''' <summary>
    ''' Default error prefix; SetLanguage replaces it when the language file has an MSG line whose
    ''' second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"

    Private Sub Frm_seekcalcarcard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '*** โหลด Config ภาษาขึ้นมา 
        CreateLanguageFileNoGrid(Me, TabControl)

        '*** แก้ไข ข้อความตามภาษา
        SetLanguage()

        '*** เคลียร์ข้อความหน้าจอ 
        ClearText()

        myFormParameterStrA = ""
        myFormParameterStrB = ""
        myFormParameterStrC = ""

    End Sub
    Public Sub SetLanguage()
        ' For example, StartupPath\Language\Frm_seekcalcarcard.ns; without this file the designer
        ' texts and combo items stay as they are.
        Dim myFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim mySegment As String
        Dim myType As String
        If System.IO.File.Exists(myFile) = False Then Exit Sub

        ' The combo is emptied before any line is applied. Load runs this before ClearText, which
        ' then sets SelectedIndex to 0, so the combo needs at least one item by then.
        ComboShow.Items.Clear()

        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(myFile)

            mySegment = MyReader.ReadLine()
            Do While Not mySegment Is Nothing

                Dim myWord() As String = Split(mySegment, ",")

                ' Each line is comma-separated, and its first field is a type tag that picks the
                ' handler used for the rest of the line.
                myType = Trim(myWord(0))

                If myType = "LAB" Or myType = "BTN" Or myType = "CHB" Or myType = "TOT" Or myType = "GRB" Or myType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, myWord)
                End If

                If myType = "RBT" Then ShowLangRadio(Me, TabControl, myWord)
                If myType = "CMB" Then ShowLangCombo(Me, TabControl, myWord)

                If myType = "FRM" Then ShowLangForm(Me, myWord)
                If myType = "TST" Or myType = "TSP" Then ShowLangToolStrip(Me, myWord)

                If myType = "MSG" Then
                    If myWord(1) = "ERR" Then mErrorMsg = ShowLangMSG(myWord(1), myWord)
                End If

                mySegment = MyReader.ReadLine()
                ' Reading stops at the first blank line as well as at the end of the file.
                If Trim(mySegment).Length = 0 Then Exit Do
            Loop
            MyReader.Close()
        End Using
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        ' Index 0 hides the date pickers through ComboShow_SelectedIndexChanged.
        ComboShow.SelectedIndex = 0
    End Sub

    Private Sub Frm_seekcalcarcard_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()

        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The language editor is not offered when myVersion is "SS".
            If myVersion = "SS" Then Exit Sub

            ' The form name is passed to Frm_language and cleared once the dialog closes.
            myFormParameterStrA = Me.Name
            Dim sFrm As New Frm_language

            If myFormSize = "ORG" Then sFrm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then sFrm.StartPosition = FormStartPosition.CenterScreen

            sFrm.ShowDialog()
            myFormParameterStrA = ""
            sFrm.Dispose()

        End If

    End Sub

    Private Sub Frm_seekcalcarcard_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled so the key press is not processed further after KeyDown has
        ' already sent Tab.
        If e.KeyChar = ChrW(Keys.Return) Then e.Handled = True
    End Sub
    Private Sub ToolStripExit_Click(sender As Object, e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripSave_Click(sender As Object, e As EventArgs) Handles ToolStripSave.Click
        ' Values become strings by implicit conversion; for example, index 2 becomes "2", and the
        ' dates are date-only values formatted in the current culture.
        myFormParameterStrA = ComboShow.SelectedIndex
        myFormParameterStrB = TxtBeginday.DateTime.Date
        myFormParameterStrC = TxtEndday.DateTime.Date
        myFormParameterStrD = ComboShow.Text
        Me.Close()
    End Sub

    Private Sub ComboShow_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboShow.SelectedIndexChanged
        ' Index 0 only hides the pickers, so their dates are still written on Save.
        If ComboShow.SelectedIndex = 0 Then
            LbBegindateline.Visible = False
            LbEnddateline.Visible = False
            TxtBeginday.Visible = False
            TxtEndday.Visible = False
        Else
            LbBegindateline.Visible = True
            LbEnddateline.Visible = True
            TxtBeginday.Visible = True
            TxtEndday.Visible = True
        End If
    End Sub
End Class
