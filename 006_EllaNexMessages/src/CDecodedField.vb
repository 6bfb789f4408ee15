''' <summary>
''' One field of a decoded poll: its name and units from the poll description and its value.
''' </summary>
Public Class CDecodedField
    Public Name As String
    Public Units As String
    Public Value As Object
End Class

''' <summary>
''' The value type of a poll field, as stored in CPollField.Type.
''' </summary>
Public Enum EFieldType As Byte
    None
    [Boolean]
    Number
    SignedNumber
    LongNumber
    VeryLongNumber
    FloatingPoint
    Void
End Enum
