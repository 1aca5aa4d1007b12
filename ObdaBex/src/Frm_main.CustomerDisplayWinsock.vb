' Sends the focused grid row and running total to a customer display, either over the Winsock
' connection or, when myCusDisplayIPAddress is "Text", by overwriting DataLink.txt in the startup
' folder. CustomerDisplay builds a '#'-separated message, picks the channel, and shows the ON or
' OFF picture for the outcome; a failed socket send clears myWinsockConnect and closes the socket.
' Clicking either picture calls WinSockConnect unless file mode is set. GetIPV4 returns the local
' host's first IPv4 address.
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    Private Sub CustomerDisplay()
        Dim mData As String
        Dim sCode As String
        Dim sName As String
        Dim sQty As Decimal
        Dim sPrice As Decimal
        Dim NetTotal As Decimal

        ' File mode ignores the connection flag; socket mode sends nothing until myWinsockConnect
        ' is True.
        If myCusDisplayIPAddress <> "Text" Then
            If myWinsockConnect = False Then Exit Sub
        End If

        Try
            sCode = GridView.GetFocusedRowCellValue("Stcode")
            sName = GridView.GetFocusedRowCellValue("Stdes")
            sQty = GridView.GetFocusedRowCellValue("Quan")
            sPrice = GridView.GetFocusedRowCellValue("Price")
            NetTotal = CDec(LabelTotalallshow.Text)

            ' Example: name "Tea", quantity 2, price 1.5, total 3 gives "Tea X 2.00 @
            ' 1.50#3.00#0.00#0.00#N#"; values below 1 lose the leading zero, so 0.5 formats as
            ' ".50".
            mData = sName + " X " + Format(sQty, "#,###,###.00") + " @ " + Format(sPrice, "#,###,###.00") + "#" + Format(NetTotal, "#,###,###.00") + "#0.00#0.00#N#"

            If myCusDisplayIPAddress <> "Text" Then
                Winsock.Send(mData)
            Else
                CreateDataLink(mData)
            End If

            PictureWinsockON.Visible = True
            PictureWinsockOFF.Visible = False

        Catch ex As Exception
            ' Errors inside CreateDataLink are caught there, so the file path does not reach this
            ' handler from a failed write.
            If myCusDisplayIPAddress <> "Text" Then
                myWinsockConnect = False
                Winsock.Close()
            End If

            PictureWinsockON.Visible = False
            PictureWinsockOFF.Visible = True

        End Try

    End Sub

    Private Function GetIPV4() As String

        Dim strHostName As String = System.Net.Dns.GetHostName()
        Dim iphe As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)
        Dim RetAddress As String = ""

        ' If the host has only IPv6 addresses, the loop finds no match and an empty string is
        ' returned.
        For Each ipheal As System.Net.IPAddress In iphe.AddressList
            If ipheal.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                Dim xIPAddress As String = ipheal.ToString

                RetAddress = xIPAddress
                Exit For
            End If
        Next
        If RetAddress = "" Then RetAddress = ""
        Return RetAddress

    End Function

    Private Sub PictureWinsockOFF_Click(sender As System.Object, e As System.EventArgs) Handles PictureWinsockOFF.Click

        If myCusDisplayIPAddress <> "Text" Then
            WinSockConnect()
        End If
    End Sub

    Private Sub PictureWinsockON_Click(sender As System.Object, e As System.EventArgs) Handles PictureWinsockON.Click
        If myCusDisplayIPAddress <> "Text" Then
            WinSockConnect()
        End If
    End Sub

    Public Sub CreateDataLink(ByVal mData As String)
        Try
            Dim Path As String = Application.StartupPath & "\DataLink.txt"
            ' CreateText replaces any existing file, so it holds only the latest message.
            Using wtr As IO.StreamWriter = IO.File.CreateText(Path)
                wtr.WriteLine(mData)
                wtr.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show("Error ! " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
