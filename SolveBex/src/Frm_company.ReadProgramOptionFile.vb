' Loads saved program options from a key=value text file into shared option variables and mirrors
' the same-user, customer-display, display IP and form-size options onto this form's controls.
' After reading, the branch number, branch name and same-tax-document flag are either kept from
' the file or reset to fixed defaults, depending on myWorkBranch, which must already be set before
' reading. A separate handler keeps the digital price selection in step with the digital code
' selection.
Imports System.IO.Ports
Imports Microsoft.Office.Interop
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class Frm_company
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads key=value lines from ProgramOption.txt beside the executable into the shared options
    ''' and shows some of them on this form. A missing file leaves every option unchanged. Any
    ''' exception is shown in a message box, and the branch step below is then skipped.
    ''' </summary>
    Private Sub ReadProgramOptionFile()
        Try
            Dim sFileProgramOption As String
            Dim txtObj As String
            Dim rTmp() As String
            Dim varname As String
            Dim varvalue As String

            sFileProgramOption = Application.StartupPath & "\ProgramOption.txt"

            If Not File.Exists(sFileProgramOption) Then
                Exit Sub
            End If

            Using FProgramOption As StreamReader = File.OpenText(sFileProgramOption)
                txtObj = FProgramOption.ReadLine
                Do Until txtObj Is Nothing
                    ' Only the text between the first and second "=" becomes the value, so
                    ' "Language=EN=X" gives varname "Language" and varvalue "EN", and anything
                    ' after a second "=" is lost.
                    rTmp = Split(txtObj, "=")
                    varname = Trim(rTmp(0))
                    ' A line without "=" matches no option and is skipped.
                    varvalue = ""
                    If UBound(rTmp) >= 1 Then varvalue = Trim(rTmp(1)) Else varname = ""
                    ' If a key appears on several lines, each match overwrites the earlier one, so
                    ' the last line wins.
                    If varname = "Language" Then myLanguage = varvalue
                    If varname = "MachineNo" Then myMachineNo = varvalue
                    If varname = "Locationcode" Then myLocationcode = varvalue
                    If varname = "CashdrawerComport" Then myCashdrawerComport = varvalue
                    If varname = "DisplayComport" Then myDisplayComport = varvalue
                    If varname = "Sameuser" Then
                        mySameuser = varvalue
                        Me.ComboSameuser.SelectedItem = mySameuser
                    End If
                    If varname = "BranchNo" Then myBranchNo = varvalue
                    If varname = "BranchName" Then myBranchName = varvalue
                    If varname = "Runsametaxdoc" Then myRunsametaxdoc = varvalue
                    If varname = "CusDisplay" Then
                        myCusDisplay = varvalue
                        ComboCusdisplay.Text = myCusDisplay
                    End If
                    If varname = "CusDisplayIP" Then
                        myCusDisplayIPAddress = varvalue
                        TxtIPAddr.Text = myCusDisplayIPAddress
                    End If

                    If varname = "FormSize" Then
                        myFormSize = varvalue
                        ComboFormSize.Text = myFormSize
                    End If

                    txtObj = FProgramOption.ReadLine
                    ' Trim turns the Nothing returned at end of file into an empty string, so this
                    ' check ends the loop both at end of file and at the first blank line, and any
                    ' options after a blank line are never read.
                    If Trim(txtObj).Length = 0 Then
                        Exit Do
                    End If
                Loop
                FProgramOption.Close()

                ' When myWorkBranch is not "Y", the branch values read from the file are replaced,
                ' so BranchNo becomes "00" whatever the file says.
                If myWorkBranch = "Y" Then
                    Frm_main.Text = "SolveBex.NET [ " & myBranchNo & " : " & myBranchName & " ]"
                Else
                    myBranchNo = "00"
                    myBranchName = ""
                    myRunsametaxdoc = "Y"
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    Private Sub ComboDigitalstcode_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ComboDigitalstcode.SelectedIndexChanged
        ' Only indices 0 to 2 are copied across. Any other index, including -1 when nothing is
        ' selected, leaves ComboDigitalprice as it was.
        If ComboDigitalstcode.SelectedIndex = 0 Then
            ComboDigitalprice.SelectedIndex = 0
        ElseIf ComboDigitalstcode.SelectedIndex = 1 Then
            ComboDigitalprice.SelectedIndex = 1
        ElseIf ComboDigitalstcode.SelectedIndex = 2 Then
            ComboDigitalprice.SelectedIndex = 2
        End If
    End Sub

End Class
