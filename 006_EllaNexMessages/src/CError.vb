''' <summary>
''' Describes a terminal error message laid out as CStatus.GetStatusDescriptions reads a status
''' message: byte 1 is the error count and byte 3 the error code.
''' </summary>
Public Class CError
    Private Shared ErrorNames() As String = {"Reserved", "Data link", "Invalid message class", "Invalid message type", _
        "Invalid message size", "Invalid parameter", "Parameters conflict", "Reserved", "Access denied", "Not ready", _
        "Reserved", "Message database", "Parameter database", "Minor software", "DSP", "Reserved", "Flash programming", _
        "Fatal software", "Bad config parameter", "Feature blocked", "Feature disabled", "Invalid config value", _
        "Wait for response", "Reserved", "System time correction", "Reserved", "Reserved", "Geofence", "System", _
        "Reserved", "Reserved", "GTM", "Fdisk large file access", "Fdisk large file data", "Reserved", "Expansion module"}

    Public Shared Function GetErrorDescription(ByVal Message As Byte()) As String
        Dim Code As Integer = Message(3)
        If Code < ErrorNames.Length Then Return String.Format("error {0:X2} {1}", Code, ErrorNames(Code))
        Return String.Format("error {0:X2}", Code)
    End Function
End Class
