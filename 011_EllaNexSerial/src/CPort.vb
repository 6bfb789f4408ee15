''' <summary>
''' A byte stream to a terminal: a serial port (CCommPort) or a socket (CSockPort).
''' </summary>
Public MustInherit Class CPort

    Public MustOverride Sub Close()

    ''' <summary>
    ''' Waits for one byte. May throw TimeoutException so the reader can check whether to stop.
    ''' </summary>
    Public MustOverride Function Read() As Byte

    Public MustOverride Function Write(ByVal Data() As Byte, ByVal Size As Integer) As Boolean

End Class
