' Keyboard navigation, form loading and translated captions and messages for a lot-number dialog.
' Load calls CreateLanguageFileWithGrid, then applies the per-form language file through
' SetLanguage. It then seeds the shared myModule form parameters, clears the lot number and
' chooses a ShowLotno mode by searching the shared sale-lot table for the current item. Ctrl+L
' opens the language form while briefly borrowing myModule.myFormParameterStrA.
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class Frm_salelotnumber
    Inherits System.Windows.Forms.Form

#Region "Key down's event"
    Private Sub Frm_salelotnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then 'enter
            ' Enter becomes Tab, so focus moves to the next control; the KeyPress handler below
            ' marks the carriage return handled so the control does not also receive it.
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            ' "+{Tab}" sends Shift+Tab, moving focus to the previous control.
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then 'save
            ' F2 saves through the OK button's checks; OKData closes the dialog.
            BtnOk_Click(BtnOk, EventArgs.Empty)
        ElseIf e.KeyCode = Keys.F9 Then 'exit
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then 'Language File
            ' The language form is not offered when myVersion is "SS".
            If myModule.myVersion <> "SS" Then
                ' StrA is overwritten with this form's name while the language form is open, then
                ' restored, so the quantity stored in it during Load survives.
                Dim mKeepA As String = myModule.myFormParameterStrA
                myModule.myFormParameterStrA = MyBase.Name
                Dim cFrmLanguage As Frm_language
                cFrmLanguage = New Frm_language
                cFrmLanguage.Location = New System.Drawing.Point(myModule.myScreenX, myModule.myScreenY)
                cFrmLanguage.ShowDialog()
                cFrmLanguage.Dispose()
                myModule.myFormParameterStrA = mKeepA
            End If
        End If

    End Sub
#End Region

#Region "Key press event"
    Private Sub Frm_salelotnumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Form Load"

    Private Sub Frm_salelotnumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CreateLanguageFileWithGrid(Me, TabControl, GridControl)

        ''---Language File---
        SetLanguage()

        ' StrA starts with the quantity and B to E start at zero.
        myModule.myFormParameterStrA = TxtQuan.Value
        myModule.myFormParameterStrB = 0
        myModule.myFormParameterStrC = 0
        myModule.myFormParameterStrD = 0
        myModule.myFormParameterStrE = 0

        mFormtext = Me.Text
        ClearText()

        ' ShowLotno("N") runs once, on the first row whose Item equals TxtItem, and the loop stops
        ' there. Every earlier non-matching row calls ShowLotno("Y"). With three rows and a match
        ' at index 2, the calls are "Y", "Y", then "N". With no match, "Y" runs once per row. An
        ' empty table gives a single "Y".
        If myModule.myDsSaleLot.Tables("Salelotno").Rows.Count > 0 Then
            For dexRow As Integer = 0 To myModule.myDsSaleLot.Tables("Salelotno").Rows.Count - 1
                If TxtItem.Value = myModule.myDsSaleLot.Tables("Salelotno").Rows(dexRow).Item("Item") Then

                    ShowLotno("N")
                    Exit Sub
                Else
                    ShowLotno("Y")
                End If
            Next
        Else
            ShowLotno("Y")
        End If

    End Sub

#End Region

#Region "Clear text Form"

    Private Sub ClearText()
        ' Only the lot number is reset here.
        TxtLotno.Text = ""
    End Sub

#End Region

#Region "Set Language"

    Private Sub SetLanguage()

        ' For this form the path is StartupPath\Language\Frm_salelotnumber.ns. If the file is
        ' missing, SetLanguage returns and the designer captions stay.
        Dim FILE_NAME As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If System.IO.File.Exists(FILE_NAME) = False Then
            Exit Sub
        End If

        Dim objReader As System.IO.StreamReader = System.IO.File.OpenText(FILE_NAME)

        Try
            Dim sLine As String = ""
            Dim arrText() As String
            Dim KeyWord As String

            sLine = objReader.ReadLine()
            While Not sLine Is Nothing

                ' Each line is comma-split, and the trimmed first field picks which myModule
                ' routine receives the whole field array.
                arrText = Split(sLine, ",")
                KeyWord = Trim(arrText(0))

                If KeyWord = "LAB" Or KeyWord = "BTN" Or KeyWord = "CHB" Or KeyWord = "TOT" Or KeyWord = "GRB" Or KeyWord = "TAB" Then
                    Call myModule.ShowLangText(Me, TabControl, ToolTip, arrText)
                End If
                If KeyWord = "RBT" Then
                    Call myModule.ShowLangRadio(Me, TabControl, arrText)
                End If
                If KeyWord = "CMB" Then
                    Call myModule.ShowLangCombo(Me, TabControl, arrText)
                End If
                If KeyWord = "FRM" Then
                    Call myModule.ShowLangForm(Me, arrText)
                End If
                If KeyWord = "TST" Or KeyWord = "TSP" Then
                    Call myModule.ShowLangToolStrip(Me, arrText)
                End If
                If KeyWord = "GRD" Then
                    Call myModule.ShowLangGrid(Me, GridView, arrText)
                End If

                'Message
                If KeyWord = "MSG" Then
                    ' For MSG lines the second field, compared untrimmed, chooses which message
                    ' variable receives the translated text.
                    If arrText(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(arrText(1), arrText)
                    End If
                    If arrText(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(arrText(1), arrText)
                    End If
                    If arrText(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(arrText(1), arrText)
                    End If
                    If arrText(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(arrText(1), arrText)
                    End If
                    If arrText(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(arrText(1), arrText)
                    End If
                    If arrText(1) = "WAN3" Then
                        mWarningMsg3 = ShowLangMSG(arrText(1), arrText)
                    End If
                    If arrText(1) = "WAN4" Then
                        mWarningMsg4 = ShowLangMSG(arrText(1), arrText)
                    End If
                    If arrText(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(arrText(1), arrText)
                    End If
                    If arrText(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(arrText(1), arrText)
                    End If
                    If arrText(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(arrText(1), arrText)
                    End If
                End If

                ' VB's Trim turns Nothing into an empty string, so reading stops both at end of
                ' file and at the first blank line; any lines after a blank line are never
                ' applied.
                sLine = objReader.ReadLine()
                If Trim(sLine).Length = 0 Then
                    Exit While
                End If
            End While

            objReader.Close()

        Finally
            ' The Finally block disposes the reader even when a ShowLang call throws partway
            ' through the file.
            If Not (objReader Is Nothing) Then
                objReader.Dispose()
            End If
        End Try


    End Sub
#End Region

End Class
