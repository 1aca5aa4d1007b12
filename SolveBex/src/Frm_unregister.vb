' Shows a machine identifier, the serial number and a key derived from it, and writes an
' unregister file when the user confirms. On load, the identifier is built from CPU details read
' through WMI plus a transformed network adapter address, and the key is the sum of the serial's
' four numeric groups. The button sets mClose, reveals the hidden labels and writes a file under
' myFilepath: first a character-shifted line built from the serial digits, then a fixed block of
' lines. When the form closes after that, the main form's close timer starts with a two-second
' interval.
Imports System.IO
Imports System.Management

Public Class Frm_unregister
    ''' <summary>
    ''' Set only by the unregister button; FormClosed reads it to decide whether to start Frm_main's
    ''' close timer.
    ''' </summary>
    Dim mClose As Boolean = False
    ''' <summary>
    ''' Toggle for PictureBox double-clicks: False means the next double-click shows the CPU-only
    ''' identifier, True means it shows the adapter-only one.
    ''' </summary>
    Dim mShowCPU As Boolean = False

    Private Sub Frm_unregister_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The labels start hidden and become visible only through the unregister button or a
        ' double-click on PictureBoxShow.
        LabelShowID.Text = ""
        LabelShowSN.Text = ""
        LabelShowKey.Text = ""
        LabelSN.Visible = False
        LabelID.Visible = False
        LabelKey.Visible = False
        LabelShowID.Visible = False
        LabelShowSN.Visible = False
        LabelShowKey.Visible = False

        Dim mCPU As String = GetCPU()

        LabelShowID.Text = ShowMacaddress(getMacAddress())
        ' Identifier format is "[ SID : CPU - adapter ]".
        LabelShowID.Text = "[ " & mySID & " : " & mCPU & " - " & LabelShowID.Text & " ]"

        LabelShowSN.Text = Trim(mySN)
        ' The serial must hold numeric three-character groups at positions 1, 5, 9 and 13, as in
        ' "123-456-789-012"; a non-numeric group fails the implicit Integer conversion, and Load
        ' has no handler.
        Dim ss1 As Integer = Mid(LabelShowSN.Text, 1, 3)
        Dim ss2 As Integer = Mid(LabelShowSN.Text, 5, 3)
        Dim ss3 As Integer = Mid(LabelShowSN.Text, 9, 3)
        Dim ss4 As Integer = Mid(LabelShowSN.Text, 13, 3)
        ' Integer addition before the text assignment, so "123-456-789-012" gives 123+456+789+12 =
        ' 1380, with leading zeros lost.
        LabelShowKey.Text = ss1 + ss2 + ss3 + ss4

        SetLanguage()
    End Sub
    Private Sub SetLanguage()
        ' For "TH" the designer texts stay unchanged.
        If myLanguage <> "TH" Then
            Me.Text = "Unregister software"
            Me.BtnCancel.Text = "Unregister"
        End If
    End Sub

    Public Function ShowMacaddress(ByVal mMac As String) As String
        Try
            Dim temp, k, kk, tmp2 As String
            Dim ik, tmp, tmp1, i As Integer
            ' A blank input, including the single space getMacAddress returns when no adapter
            ' matches, yields "NONE".
            If Trim(mMac).Length = 0 Then
                ShowMacaddress = "NONE"
                Exit Function
            End If

            Dim m1 As String = Mid(mMac, 1, 2)
            Dim m2 As String = Mid(mMac, 3, 2)
            Dim m3 As String = Mid(mMac, 5, 2)
            Dim m4 As String = Mid(mMac, 7, 2)
            Dim m5 As String = Mid(mMac, 9, 2)
            Dim m6 As String = Mid(mMac, 12, 2)

            ' tmp1 is 9, added to every parsed byte before it is turned back into hex.
            k = "" : kk = "9" : tmp = 0 : tmp1 = Convert.ToInt32(kk, 16) : ik = 0 : temp = "" : tmp2 = ""
            For i = 0 To 5
                If i = 0 Then tmp = Convert.ToInt32(m1, 16)
                If i = 1 Then tmp = Convert.ToInt32(m2, 16)
                If i = 2 Then tmp = Convert.ToInt32(m3, 16)
                If i = 3 Then tmp = Convert.ToInt32(m4, 16)
                If i = 4 Then tmp = Convert.ToInt32(m5, 16)
                If i = 5 Then tmp = Convert.ToInt32(m6, 16)

                ' The sum is reduced in the next lines: "FA" gives 250+9 = 259, hex "103", and
                ' only "03" is kept; "05" gives 14, hex "e", a single character, so k can be
                ' shorter than twelve characters.
                ik = tmp + tmp1

                temp = Convert.ToString(ik, 16)
                If Trim(temp).Length = 3 Then temp = Mid(temp, 2, 2)
                k = Trim(k) & temp.ToUpper
            Next

            ' The result is the first five characters of k, " - ", characters 6 and 7, then
            ' myVersionNo; a parse error in any pair returns "NONE" through the Catch.
            tmp2 = Mid(k, 1, 5) & " - " & Mid(k, 6, 2) & myVersionNo

            ShowMacaddress = tmp2

        Catch ex As Exception
            ShowMacaddress = "NONE"
        End Try
    End Function

    ''' <summary>
    ''' Returns the physical address, as uppercase hex without separators, of the first of the first
    ''' ten interfaces named exactly "Ethernet" or "Wi-Fi".
    ''' </summary>
    Public Function getMacAddress()
        Try
            Dim i As Integer = 0

            For i = 0 To 9
                ' The interface list is fetched again on every pass; fewer than ten interfaces
                ' makes nics(i) throw, and the Catch returns a single space.
                Dim nics() As Net.NetworkInformation.NetworkInterface = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                Dim d As String = ""
                d = nics(i).GetPhysicalAddress().ToString()

                ' An interface with no physical address ends the search, even if a matching one
                ' comes later.
                If Trim(d).Length = 0 Then Exit For

                Dim s As String = nics(i).Name.ToString()
                If Trim(s) = "Ethernet" Then Return d
                If Trim(s) = "Wi-Fi" Then Return d
            Next
            Return " "
        Catch ex As Exception
            Return " "
        End Try
    End Function
    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancel.Click
        ' Set before writing, so closing the form afterwards starts the main form's timer whether
        ' or not the write succeeds.
        mClose = True
        Unregister(myXFile)
    End Sub


    Private Sub Unregister(ByVal xFile As String)
        Try
            LabelSN.Visible = True
            LabelID.Visible = True
            LabelKey.Visible = True
            LabelShowID.Visible = True
            LabelShowSN.Visible = True
            LabelShowKey.Visible = True

            Dim alpbet, sss, as11 As String
            Dim ff11 As String = ""
            Dim i, find As Integer
            Dim mFileNamePath As String

            ' The two strings are joined as they are, with no separator added, so myFilepath must
            ' already end with one.
            mFileNamePath = myFilepath & xFile

            ' The four serial groups are kept as text here, so leading zeros survive, unlike the
            ' summed key.
            as11 = Mid(LabelShowSN.Text, 1, 3) & Mid(LabelShowSN.Text, 5, 3) & Mid(LabelShowSN.Text, 9, 3) & Mid(LabelShowSN.Text, 13, 3)

            sss = "ProgrambyPrisarix1999since99" & as11 & "-unactivate22062520160907"


            For i = 1 To sss.Length
                alpbet = Mid(sss, i, 1)
                ' Each character code is raised by 13 and turned back with Chr, e.g. '1' (49)
                ' becomes '>' (62).
                find = AscW(alpbet) + 13
                ff11 = ff11 & Chr(find)
            Next

            ' CreateText replaces any existing file; the empty Catch below means a failed write
            ' leaves no sign for the user.
            Using write As StreamWriter = File.CreateText(mFileNamePath)
                write.WriteLine(ff11)
                ' The same twenty fixed lines are written on each of twenty passes, 400 lines in
                ' all, independent of the serial or machine.
                For i = 0 To 19
                    write.WriteLine("E?=Bnzo" & ChrW(&H86) & "[n{|€|s" & ChrW(&H81) & ">F8359349v{p:xq>=E?=B>=>:{|np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "r=>?=?>=B?=EX>r")
                    write.WriteLine("rxweE?หB>=xe,:|np" & ChrW(&H81) & "v" & ChrW(&H83) & "5934954olkgxe,:|np" & ChrW(&H81) & "6985695869g6fglfkglfkg568598")
                    write.WriteLine("p54?nzo" & ChrW(&H86) & "[n{X|กyerqo99JO454589pE?หB>=xe,:|np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "9g6.fglfkgB?=ผAs>1")
                    write.WriteLine("??=?nzo86435ks" & ChrW(&H81) & ">ฉฉF€v{p:{|np=?>=E?หB>=xe,:|np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "r=>ฤ)?>=B?=ss>s")
                    write.WriteLine("]" & ChrW(&H7F) & "|t" & ChrW(&H7F) & "nzo" & ChrW(&H86) & "[n{|€|s" & ChrW(&H81) & ">FEW€v{pr==>B>E?B?=?==A:{|np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "r=>?=?>=B?=EQ=D")
                    write.WriteLine("p54E?หB>=xe,:|np" & ChrW(&H81) & "v" & ChrW(&H83) & "59345835ks" & ChrW(&H81) & ">ฉฉF€v{p:fglfkg5685986sdddddser456")
                    write.WriteLine("|np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "r=>ฤ)?>35so99JO454589pE?หlfkyerqfkglfl>zlfkyerqfkglfl>zn" & ChrW(&H81) & "9g")
                    write.WriteLine("Xix=Bnzo" & ChrW(&H86) & "[n{|€|s" & ChrW(&H81) & ">FFF€v{p:{|nddrrFfererers>=>np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "r=>?=?>=B?=EX>=")
                    write.WriteLine("rxweE?หB>=xe,:|np" & ChrW(&H81) & "v" & ChrW(&H83) & "5934954olkgf88945ks" & ChrW(&H81) & ">ฉฉF€v{p:{|sglfkglfkg568598")
                    write.WriteLine("p54E?หB>=xe,:|np" & ChrW(&H81) & "v" & ChrW(&H83) & "59345835ks" & ChrW(&H81) & ">ฉฉF€v{p:fglfkg5685986sdddddser456")
                    write.WriteLine("??=?nzo86435ks" & ChrW(&H81) & ">ฉฉF€v{p:{|np=?>=E?หB>=xe,:|np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "r=>ฤ)?>=B?=ss>s")
                    write.WriteLine("Xix=Bnzo" & ChrW(&H86) & "[n{|€|s" & ChrW(&H81) & ">FFF€v{p:{|nddrrFfererers>=>np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "???=?>=B?=XZ>JK")
                    write.WriteLine("E?=Bnzo" & ChrW(&H86) & "[n{|€|s" & ChrW(&H81) & ">F8359349v{p:xq>=E?=B>=>:{|np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "r=>?=?>=B?=EX>r")
                    write.WriteLine("p54E?หB>=xe,:|np" & ChrW(&H81) & "v" & ChrW(&H83) & "59345835ks" & ChrW(&H81) & ">ฉฉF€v{p:fglfkg5685986sdddddser411")
                    write.WriteLine("Xix=Bnzo" & ChrW(&H86) & "[n{|€|s" & ChrW(&H81) & ">FFF€v{p:{|nddrrFfererers>=>np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "???=?>=B?=XZ>JK")
                    write.WriteLine("E?=Bnzo" & ChrW(&H86) & "[n{|€|s" & ChrW(&H81) & ">F8359349v{p:xq>=E?=B>=>:{|np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "r=>?=?>=B?=EX>r")
                    write.WriteLine("p54E?หB>=xe,:|np" & ChrW(&H81) & "v" & ChrW(&H83) & "59345835ks" & ChrW(&H81) & ">ฉฉF€v{p:fglfkg5685986sdddddser456")
                    write.WriteLine("Xix=Bnzo" & ChrW(&H86) & "[n{|€|s" & ChrW(&H81) & ">LFC€v{p:{|nddrrFfererers>=>np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "???=?>=B?=XZ>JK")
                    write.WriteLine("|np" & ChrW(&H81) & "v" & ChrW(&H83) & "n" & ChrW(&H81) & "r=>ฤ)?>35so99JO454589pE?หlfkyerqfkglfl>zlfkyerqfkglfl>zn" & ChrW(&H81) & "9g")
                    write.WriteLine("rxweE?หB>=xe,:|np" & ChrW(&H81) & "v" & ChrW(&H83) & "5934954olkgxe,:|np" & ChrW(&H81) & "6985695869g6fglfkglfkg568598")
                Next
                write.Close()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The timer starts only after the unregister button was used; closing the form any other way
    ''' leaves the main form running.
    ''' </summary>
    Private Sub Frm_unregister_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If mClose = True Then
            Frm_main.TimerClose.Interval = 2000 ' 2000
            Frm_main.TimerClose.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reveals the same labels as Unregister without writing any file.
    ''' </summary>
    Private Sub PictureBoxShow_DoubleClick(sender As System.Object, e As System.EventArgs) Handles PictureBoxShow.DoubleClick
        LabelSN.Visible = True
        LabelID.Visible = True
        LabelKey.Visible = True
        LabelShowID.Visible = True
        LabelShowSN.Visible = True
        LabelShowKey.Visible = True
    End Sub

    ''' <summary>
    ''' Alternates the identifier between the CPU form and the adapter form; neither matches the
    ''' combined text that Load shows.
    ''' </summary>
    Private Sub PictureBox_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox.DoubleClick
        If mShowCPU = False Then
            LabelShowID.Text = GetCPU()
            LabelShowID.Text = "[ " & mySID & " : " & LabelShowID.Text & " ]"
            mShowCPU = True
        Else
            LabelShowID.Text = ShowMacaddress(getMacAddress())
            LabelShowID.Text = "[ " & mySID & " : " & LabelShowID.Text & " ]"
            mShowCPU = False
        End If
    End Sub


    Private Function GetCPU() As String
        ' Read CPU detail
        Dim mess, ssp, sSpeed, sNum As String
        Dim leng As Integer
        Dim mo As ManagementObject = Nothing

        ssp = "" : sSpeed = "" : sNum = ""
        mess = ""

        Try
            ' Win32_Processor returns one object per processor; the loop keeps the values of the
            ' last one.
            Dim query As New ManagementObjectSearcher("Select * From Win32_Processor")
            Dim oReturn As ManagementObjectCollection = query.Get()

            For Each mo In oReturn
                ssp = mo("ProcessorID")
                sSpeed = mo("MaxClockSpeed")
                sNum = mo("NumberOfCores")
            Next

            oReturn.Dispose()
            oReturn = Nothing

            query.Dispose()
            query = Nothing

            ' With no processor returned, mo stays Nothing, the call throws, and the Catch returns
            ' "NONE" after a message box.
            mo.Dispose()
            mo = Nothing

            ' Trim turns a Nothing property into an empty string, so a missing value leads to
            ' "NONE" and not to an exception.
            If Trim(ssp).Length > 0 And Trim(sSpeed).Length > 0 And Trim(sNum).Length > 0 Then
                leng = Trim(ssp).Length
                ' Mid starting at leng-4 takes the last five characters of ProcessorID; speed and
                ' core count are joined with no separator, so 3600 and 4 give "36004".
                mess = Mid(ssp, leng - 4, leng) & " - " & Trim(sSpeed) & Trim(sNum)
            Else
                mess = "NONE"
            End If

            Return mess

        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message)
            ssp = "" : sSpeed = "" : sNum = ""
            Return "NONE"
        End Try
    End Function
End Class
