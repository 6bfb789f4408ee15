Imports System.Net
Imports System.Net.Sockets

Public Class CSockPort
    Inherits CPort

    Private mSocket As Socket

    Public Sub Open(ByVal Host As String, ByVal Port As Int32)

        ' Resolve Hostname into IP address, an IPv4 one where the host has one
        Dim lHostEntry As IPHostEntry = Dns.GetHostEntry(Host)
        Dim lIPAddress As IPAddress = If(Array.Find(lHostEntry.AddressList, Function(lAddress) lAddress.AddressFamily = AddressFamily.InterNetwork), lHostEntry.AddressList(0))

        ' Make an Address for the socket
        Dim lEndPoint As IPEndPoint = New IPEndPoint(lIPAddress, Port)

        ' Make the socket
        mSocket = New Socket(lIPAddress.AddressFamily, SocketType.Stream, _
            ProtocolType.Tcp)

        ' Connect to the device
        mSocket.Connect(lEndPoint)
        If mSocket.Connected = False Then
            Throw New Exception("Connect failed")
        End If

        ' Change socket to be blocking
        mSocket.Blocking = True

    End Sub

    Public Overrides Sub Close()

        If mSocket Is Nothing = False Then
            mSocket.Close()
        End If

    End Sub

    Public Overrides Function Read() As Byte

        Dim lBytes(0) As Byte
        Dim lCount As Int32

        Try
            lCount = mSocket.Receive(lBytes)
        Catch ex As Exception

        End Try
        If lCount = 0 Then
            ' The far end closed the connection, or Close did.
            Throw New ObjectDisposedException("CSockPort")
        End If
        Return lBytes(0)

    End Function

    Public Overrides Function Write(ByVal Data() As Byte, ByVal Size As Integer) As Boolean

        mSocket.Send(Data, Size, SocketFlags.None)
        Return True

    End Function

End Class
