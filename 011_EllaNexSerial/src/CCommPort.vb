Imports System.IO.Ports

''' <summary>
''' A serial port (COM1 on Windows, /dev/tty... on Linux) as a CPort.
''' </summary>
Public Class CCommPort
    Inherits CPort

    ' A read gives up after this long with a TimeoutException, so the read thread can see it is closing.
    Private Const READ_TIMEOUT As Int32 = 250
    Private Const BREAK_TIME As Int32 = 250

    Private mPort As SerialPort

    Public Shared Function GetPorts() As String()
        Return SerialPort.GetPortNames()
    End Function

    Public Sub Open(ByVal Name As String, ByVal Baud As Int32)
        mPort = New SerialPort(Name, Baud, Parity.None, 8, StopBits.One)
        mPort.Handshake = Handshake.None
        mPort.ReadTimeout = READ_TIMEOUT
        mPort.Open()
    End Sub

    Public Sub ChangeBaud(ByVal Baud As Int32)
        mPort.BaudRate = Baud
    End Sub

    Public Property RTS() As Boolean
        Get
            Return mPort.RtsEnable
        End Get
        Set(ByVal value As Boolean)
            mPort.RtsEnable = value
        End Set
    End Property

    Public ReadOnly Property CTS() As Boolean
        Get
            Return mPort.CtsHolding
        End Get
    End Property

    Public Sub SendBreak()
        mPort.BreakState = True
        System.Threading.Thread.Sleep(BREAK_TIME)
        mPort.BreakState = False
    End Sub

    Public Overrides Sub Close()
        If mPort Is Nothing = False Then
            mPort.Close()
        End If
    End Sub

    Public Overrides Function Read() As Byte
        Dim lByte As Int32 = mPort.ReadByte()
        If lByte = -1 Then
            ' The device hung up.
            Throw New ObjectDisposedException(mPort.PortName)
        End If
        Return CByte(lByte)
    End Function

    Public Overrides Function Write(ByVal Data() As Byte, ByVal Size As Integer) As Boolean
        mPort.Write(Data, 0, Size)
        Return True
    End Function

End Class
