Imports System.Management
Imports System.Net.NetworkInformation

' Shows the serial and the machine ID ("[ mySID : CPU - MAC ]") as Frm_login shows them, for
' the licence support (Ctrl+Alt+R in Frm_main, double click on Frm_login's picture).
Public Class Frm_readcpuid

    Private Sub Frm_readcpuid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelShowSN.Text = Trim(mySN)
        LabelShowID.Text = "[ " & mySID & " : " & GetCPU() & " - " & ShowMacaddress(getMacAddress()) & " ]"
        If myLanguage <> "TH" Then
            Me.Text = "Machine ID"
            BtnClose.Text = "Close"
        End If
    End Sub

    Private Sub Frm_readcpuid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F9 Or e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    ' The last five characters of the processor ID, then speed and cores (Frm_login.GetCPU).
    Private Function GetCPU() As String
        Dim vProcessorID As String = ""
        Dim vProcessorspeed As String = ""
        Dim vProcessorcore As String = ""
        Try
            Using searcher As New ManagementObjectSearcher("Select * From Win32_Processor")
                For Each caption As ManagementObject In searcher.Get()
                    vProcessorID = caption.Item("ProcessorID")
                    vProcessorspeed = caption.Item("MaxClockSpeed")
                    vProcessorcore = caption.Item("NumberOfCores")
                Next
            End Using
            If Trim(vProcessorID).Length > 0 And Trim(vProcessorspeed).Length > 0 And Trim(vProcessorcore).Length > 0 Then
                Return Mid$(vProcessorID, Trim(vProcessorID).Length - 4) & " - " & Trim(vProcessorspeed) & Trim(vProcessorcore)
            End If
        Catch
        End Try
        Return "NONE"
    End Function

    ' Each MAC byte plus 9 in hex, shown as "xxxxx - xx" and myVersionNo (Frm_login.ShowMacaddress).
    Private Function ShowMacaddress(ByVal mMac As String) As String
        Try
            If Trim(mMac).Length = 0 Then Return "NONE"
            Dim mNum As String = ""
            Dim mStart() As Integer = {1, 3, 5, 7, 9, 12}
            For Each mI As Integer In mStart
                Dim mHex As String = Convert.ToString(Convert.ToInt32(Mid$(mMac, mI, 2), 16) + 9, 16)
                If mHex.Length = 3 Then mHex = Mid$(mHex, 2, 2)
                mNum = mNum & mHex.ToUpper()
            Next
            Return Mid$(mNum, 1, 5) & " - " & Mid$(mNum, 6, 2) & myVersionNo
        Catch
            Return "NONE"
        End Try
    End Function

    ' The address of the "Ethernet" or "Wi-Fi" interface (Frm_login.getMacAddress).
    Private Function getMacAddress() As String
        Try
            For Each mNic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If Trim(mNic.Name) = "Ethernet" Or Trim(mNic.Name) = "Wi-Fi" Then
                    Return mNic.GetPhysicalAddress().ToString()
                End If
            Next
        Catch
        End Try
        Return " "
    End Function
End Class
