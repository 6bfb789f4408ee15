''' <summary>
''' Codes and field values of the gateway client library. Values that cross to dapc2 follow its
''' stand-in (stubs/dapc2/dapc2.c); combo boxes in the New Message dialog map index to value.
''' </summary>
Public Enum EReturnCode
    DAP_SUCCESS = 0
    DAP_ERR_INTERNAL = -1
    DAP_ERR_NOT_PROCESSED = -2
    DAP_ERR_REJECTED = -3
End Enum

Public Enum EResponseCode
    None = -1
    OK = 0
    XML_OK = 100
    Xml_Queued = 101
    Xml_Deferred = 102
    Xml_Completed = 103
    Xml_Ack_Received = 104
    Xml_No_Ack_Received = 105
End Enum

Public Enum EStatus
    None = 0
    Delivered = 1
    Cancelled = 2
End Enum

Public Enum EMessageType
    Unknown = 0
    User = 1
    Poll = 2
    Terminal = 3
End Enum

Public Enum EMessageCategory
    CannedText = 1
    Numeric = 2
    AlphaNumeric = 3
    Transparent = 4
    SATELLITE_TEXT = 5
End Enum

Public Enum EInformationType
    None = -1
    [Default] = 0
    Fifteen = 15
End Enum

Public Enum EPriority
    NA = -1
End Enum

Public Enum ETransport
    NA = -1
    DplusOnly = 0
End Enum

Public Enum ESyncInterval
    NA = -1
End Enum

Public Enum EProtocol
    DAP = 0
    DAP_XML = 1
    OrbComCsd = 2
End Enum
