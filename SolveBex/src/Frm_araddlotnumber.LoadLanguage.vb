' Sets up a small dialog that records a lot number for an item, with keyboard navigation and
' on-screen text that can be swapped for another language. On load it builds or reads a per-form
' language file, seeds the shared myFormParameterStr values (the quantity goes into A), and shows
' or hides lot entry depending on whether the item already has a row in myDsArLot. SetLanguage
' reads that comma-separated file line by line and passes each line to a helper chosen by its
' leading key. Ctrl+L opens the language editor, swapping myFormParameterStrA out while the editor
' is open.
Imports System.IO
Imports System.IO.File

Partial Public Class Frm_araddlotnumber
    Inherits System.Windows.Forms.Form

    Private Sub Frm_araddlotnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down both become Tab, and Up becomes Shift+Tab, so the keys move focus through
        ' the controls in tab order instead of acting inside the current control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 saves through the OK button's checks, while F9 closes without saving.
            BtnOk_Click(BtnOk, EventArgs.Empty)
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The language editor is not offered when myVersion is "SS".
            If myVersion <> "SS" Then
                ' The form name takes the place of the quantity that Load put in myFormParameterStrA
                ' until the dialog closes.
                Dim mKeepA As String = myFormParameterStrA
                myFormParameterStrA = Me.Name
                Dim myFrm As New Frm_language
                myFrm.Location = New Point(myScreenX, myScreenY)
                myFrm.ShowDialog()
                myFrm.Dispose()
                myFormParameterStrA = mKeepA
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter was already turned into Tab in KeyDown, so the character itself is marked handled and
    ''' does not reach the focused control.
    ''' </summary>
    Private Sub Frm_araddlotnumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub Frm_araddlotnumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The language file is generated from the form's controls before SetLanguage reads it, so
        ' the file reflects the current controls.
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        myFormParameterStrA = TxtQuan.Value
        ' B to E are reset to 0 so that values left over from an earlier dialog cannot leak into
        ' this one.
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0
        mFormtext = Me.Text
        Call ClearText()
        ' A match at any row ends the loop with ShowLotno("N"); each row that does not match
        ' before it calls ShowLotno("Y"). For example, with rows A and B and item B, "Y" is called
        ' once and then "N". With no match, or with an empty table, the last call is "Y".
        If myDsArLot.Tables("Araddlotno").Rows.Count > 0 Then
            For i = 0 To myDsArLot.Tables("Araddlotno").Rows.Count - 1
                If TxtItem.Value = myDsArLot.Tables("Araddlotno").Rows(i).Item("Item") Then
                    Call ShowLotno("N")
                    Exit Sub
                Else
                    Call ShowLotno("Y")
                End If
            Next
        Else
            Call ShowLotno("Y")
        End If
    End Sub
    Private Sub ClearText()
        TxtLotno.Text = ""
    End Sub
    Private Sub SetLanguage()
        ' The file is Language\<form name>.ns under the startup folder, so each form has its own
        ' file.
        Dim fs As String = Application.StartupPath & "\" & "Language" & "\" & Me.Name & ".ns"

        If Exists(fs) = False Then Exit Sub
        Using sr As StreamReader = OpenText(fs)
            Dim s As String = sr.ReadLine()
            Dim va() As String
            Dim key As String

            Do While s IsNot Nothing
                ' Field 0 is the entry type. The chosen helper receives the whole split line, so
                ' the layout of the remaining fields is decided by that helper.
                va = Split(s, ",")
                key = Trim(va(0))
                If key = "LAB" Or key = "BTN" Or key = "CHB" Or key = "TOT" Or key = "GRB" Or key = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, va)
                End If
                If key = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, va)
                End If
                If key = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, va)
                End If
                If key = "FRM" Then
                    Call ShowLangForm(Me, va)
                End If
                If key = "TST" Or key = "TSP" Then
                    Call ShowLangToolStrip(Me, va)
                End If
                If key = "GRD" Then
                    Call ShowLangGrid(Me, GridView, va)
                End If
                If key = "MSG" Then
                    ' For MSG lines, field 1 names the message, and only the listed codes fill one
                    ' of the form's message strings. Other codes are ignored.
                    If va(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(va(1), va)
                    End If
                    If va(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(va(1), va)
                    End If
                    If va(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(va(1), va)
                    End If
                    If va(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(va(1), va)
                    End If
                    If va(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(va(1), va)
                    End If
                    If va(1) = "WAN3" Then
                        mWarningMsg3 = ShowLangMSG(va(1), va)
                    End If
                    If va(1) = "WAN4" Then
                        mWarningMsg4 = ShowLangMSG(va(1), va)
                    End If
                    If va(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(va(1), va)
                    End If
                    If va(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(va(1), va)
                    End If
                    If va(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(va(1), va)
                    End If
                End If
                s = sr.ReadLine()
                ' Trim turns the Nothing returned at end of file into an empty string, so both the
                ' end of file and the first blank line stop the reading, and later lines are
                ' skipped.
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
End Class
