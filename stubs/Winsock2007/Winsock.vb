' Stand-in for the Winsock2007 component: a TCP client over System.Net.Sockets with the members
' that the till calls for its customer display (Connect, Send, Close, State).
Imports System.ComponentModel
Imports System.Net.Sockets

Namespace Winsock2007
    Public Enum WinsockProtocols : Tcp : Udp : End Enum
    Public Enum WinsockStates : Closed : Open : Listening : ConnectionPending : ResolvingHost : HostResolved : Connecting : Connected : Closing : [Error] : End Enum

    Partial Public Class Winsock
        Inherits Component
        Private mClient As TcpClient
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property BufferSize As Integer = 8192
        Public Property LegacySupport As Boolean
        Public Property LocalPort As Integer
        Public Property MaxPendingConnections As Integer
        Public Property Protocol As WinsockProtocols
        Public Property RemotePort As Integer
        Public Property RemoteServer As String = "localhost"

        Public ReadOnly Property State As WinsockStates
            Get
                Return If(mClient IsNot Nothing AndAlso mClient.Connected, WinsockStates.Connected, WinsockStates.Closed)
            End Get
        End Property

        Public Sub Connect()
            Close()
            mClient = New TcpClient()
            ' Always TCP and blocking here, ignoring Protocol, LocalPort and LegacySupport,
            ' whereas the component can also work over UDP.
            mClient.Connect(RemoteServer, RemotePort)
        End Sub

        Public Sub Send(data As Object)
            Dim bytes = System.Text.Encoding.UTF8.GetBytes(CStr(data))
            mClient.GetStream().Write(bytes, 0, bytes.Length)
        End Sub

        Public Sub Close()
            If mClient IsNot Nothing Then mClient.Close()
            mClient = Nothing
        End Sub
    End Class
End Namespace
