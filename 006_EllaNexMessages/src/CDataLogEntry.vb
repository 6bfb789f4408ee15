Imports System.Text

Imports EllaNex.Utilities

Public Class CDataLogEntry
    Private mSequence As UInt32
    Private mTerminalID As String
    Private mTimestamp As DateTime
    Private mEntryType As EEntryType
    Private mData As Byte()
    Private mAttributes As Integer

    ''' <summary>
    ''' The constructor casts the type byte straight to this enum, so the member order is the wire
    ''' numbering and must not change. Poll is 21, TimeSequence 22, StateSaveRecall 23 and Last 24.
    ''' </summary>
    Public Enum EEntryType
        Invalid
        Reset
        System_Time
        Data_log
        [Error]
        Reserved
        Alarm
        User
        Debug
        Poll_Category_1
        Poll_Category_2
        Poll_Category_3
        Poll_Category_4
        Terminal_Status
        Running_Counters
        Per_Wake_Counters
        Hourly_Counters
        Daily_Counters
        Low_Power_Entry
        Low_Power_Exit
        Terminal_Error
        Poll    '21 Polls NOT from standard groups.
        TimeSequence
        StateSaveRecall
        Last
    End Enum


    ' Tracks the low level terminal data log entries.
    Public Sub New()
    End Sub

    ' Both the 1.x and 2.0 formats are supplied until switchover completes and Terminal Services
    ' is updated. The latter constructor must not be called for 1.x, and visa versa.
    'Arguments:
    '   Offset  - points to the byte after the log entry. This is returned such
    '             that multiple log entries can be found from a byte array.
    Public Sub New(ByVal Message() As Byte, _
                   ByRef Offset As Integer, _
                   ByVal v2 As Boolean, _
                   Optional ByVal MyTerminalID As String = Nothing)
        Dim DataLength As Integer

        Me.TerminalID = MyTerminalID
        Me.Sequence = CUtilities.BytesToInt(Message, Offset)
        Offset += 4
        Me.Timestamp = New DateTime(1980, 1, 1).AddSeconds(CUtilities.BytesToInt(Message, Offset))
        Offset += 4

        DataLength = Message(Offset)
        If v2 Then
            Offset += 1
        Else
            Offset += 2
        End If

        ' Entry type
        If Message(Offset) > 0 AndAlso Message(Offset) < CInt(EEntryType.Last) Then
            Me.EntryType = CType(Message(Offset), EEntryType)
        Else
            Me.EntryType = EEntryType.Invalid
        End If
        Offset += 1

        ' A length of 0 gives an empty array.
        ReDim Me.mData(DataLength - 1)
        Array.Copy(Message, Offset, Me.mData, 0, DataLength)
        ' Both formats take 11 + DataLength bytes in total. v1 has an extra byte after the length;
        ' v2 has an attributes byte at the end.
        Offset += DataLength

        If v2 Then
            Me.Attributes = Message(Offset)
            Offset += 1
        Else
            ' Assume for v1 that all logs are uploaded.
            Me.Attributes = &HFF
        End If
    End Sub

    ' Used to create polls sent from the app to the terminal. These are appending to log
    ' file only on successful send.
    ' Arguments:
    '   Data    - The EllaNex protocol application layer minus the app response and control word nibbles.
    '   Descriptor     - Main message descriptor, whether a poll or app response.
    Public Sub New(ByVal MyTerminalID As String, _
                   ByVal MyTimestamp As DateTime, _
                   ByVal ControlWord As Integer, _
                   ByVal Destination As Integer, _
                   ByVal Descriptor As Integer, _
                   ByVal Data As Byte(), _
                   ByVal AppResponse As Boolean)
        Me.TerminalID = MyTerminalID
        Me.Sequence = 0
        Me.Timestamp = MyTimestamp
        Me.EntryType = EEntryType.Poll

        ' The layout is destination, descriptor, data, then a control byte and the descriptor
        ' again. This is what the Poll properties read when attribute bit 1 is clear. 3 data bytes
        ' give 7 bytes.
        ReDim Me.mData(Data.Length + 3)
        Me.mData(0) = Destination
        Me.mData(1) = Descriptor
        Array.Copy(Data, 0, Me.mData, 2, Data.Length)
        ' Bit 7 holds the app response flag and the low nibble the control word, e.g. True with
        ' control word 5 gives &H85.
        Me.mData(2 + Data.Length) = (Convert.ToInt32(AppResponse) << 7) Or (ControlWord And &HF)
        Me.mData(2 + Data.Length + 1) = Descriptor
        ' Bit 1 is clear, so the Poll properties use the layout built above.
        Me.Attributes = &HFD               ' uploaded, Terminal Host - Terminal poll
    End Sub

    Public Shared Function NewTerminalStatus(ByVal MyTerminalID As String, _
                                             ByVal MyTimestamp As DateTime, _
                                             ByVal Data() As Byte) As CDataLogEntry
        Dim EntryItem As CDataLogEntry

        EntryItem = NewTerminalMessage(MyTerminalID, MyTimestamp, Data)
        EntryItem.EntryType = EEntryType.Terminal_Status
        NewTerminalStatus = EntryItem
    End Function

    Public Shared Function NewTerminalError(ByVal MyTerminalID As String, _
                                             ByVal MyTimestamp As DateTime, _
                                             ByVal Data() As Byte) As CDataLogEntry
        Dim EntryItem As CDataLogEntry

        EntryItem = NewTerminalMessage(MyTerminalID, MyTimestamp, Data)
        EntryItem.EntryType = EEntryType.Terminal_Error
        NewTerminalError = EntryItem
    End Function

    Private Shared Function NewTerminalMessage(ByVal MyTerminalID As String, _
                                               ByVal MyTimestamp As DateTime, _
                                               ByVal Data() As Byte) As CDataLogEntry
        Dim EntryItem As New CDataLogEntry

        EntryItem.TerminalID = MyTerminalID
        EntryItem.Sequence = 0
        EntryItem.Timestamp = MyTimestamp
        ' NewTerminalStatus and NewTerminalError overwrite this type after the call.
        EntryItem.EntryType = EEntryType.Terminal_Status

        ' Create a data array similar to move out of the general info data area. Two
        ' bytes less than original since we discard bytes that don't seem to change and
        ' are not used.
        ReDim EntryItem.mData(Data.Length - 3)
        EntryItem.mData(0) = Data(0)
        Array.Copy(Data, 2, EntryItem.mData, 1, Data.Length - 3)
        EntryItem.Attributes = &HFF         ' uploaded, from terminal, status

        Return EntryItem
    End Function

    Public Property TerminalID() As String
        Get
            Return (mTerminalID)
        End Get
        Set(ByVal Value As String)
            mTerminalID = Value
        End Set
    End Property

    Public Property Sequence() As UInt32
        Get
            Return (mSequence)
        End Get
        Set(ByVal Value As UInt32)
            mSequence = Value
        End Set
    End Property

    Public Property Timestamp() As DateTime
        Get
            Return (mTimestamp)
        End Get
        Set(ByVal Value As DateTime)
            mTimestamp = Value
        End Set
    End Property

    Public Property EntryType() As EEntryType
        Get
            Return (mEntryType)
        End Get
        Set(ByVal Value As EEntryType)
            mEntryType = Value
        End Set
    End Property

    ' Raw data bytes associated with entry in .NET array.
    Public Property DataBytes() As Byte()
        Get
            Return (mData)
        End Get
        Set(ByVal Value As Byte())
            mData = Value
        End Set
    End Property

    ' Raw data ... just contents, no length of # of bytes.
    Public ReadOnly Property Data() As String
        Get
            ' Two uppercase hex digits per byte, e.g. &H0A, &HFF gives "0AFF".
            Dim s As New StringBuilder
            Dim i As Integer

            For i = 0 To mData.Length - 1
                s.Append(mData(i).ToString("X2"))
            Next

            Return (s.ToString)
        End Get
    End Property

    Public Property Attributes() As Integer
        Get
            Return (mAttributes)
        End Get
        Set(ByVal Value As Integer)
            mAttributes = Value
        End Set
    End Property

    ' Message fields interpreted for poll entries:
    '   ControlWord  - Control word. This does NOT apply to 2.0 generation log entries
    '                  which use the msg to Support header instead.
    '   Descriptor   - Message descriptor for poll or AU indicating Poll class
    '                  which is either on of the seven standard classes or CUSTOM.
    '   PollNumber   - Message number from message descriptor
    '   PollPayload  - Data as hex string.
    Public ReadOnly Property PollDestination() As Integer
        Get
            ' These properties read DataBytes directly, so an entry with fewer than 2 data bytes
            ' throws.
            Return (DataBytes(0))
        End Get
    End Property

    Public ReadOnly Property PollNumber() As Integer
        Get
            ' Low 6 bits of byte 1, giving 0 to 63.
            Return (DataBytes(1) And &H3F)
        End Get
    End Property

    Public ReadOnly Property PollPayload() As String
        Get
            ' With bit 1 clear, the last two bytes (the control byte and the repeated descriptor)
            ' are left out of the payload.
            If (mAttributes And &H2) Then
                ' Terminal responses don't have or need the same headers
                Return CUtilities.BytesToHex(DataBytes, 2, -1)
            Else
                Return CUtilities.BytesToHex(DataBytes, 2, DataBytes.Length - 4)
            End If
        End Get
    End Property

    Public ReadOnly Property PollAppResponse() As Boolean
        Get
            If (mAttributes And &H2) Then
                Return (False)
            Else
                Return (DataBytes(DataBytes.Length - 2) And &H80)
            End If
        End Get
    End Property

    Public ReadOnly Property PollControlWord() As Integer
        Get
            If (mAttributes And &H2) Then
                'Terminal responses have a different Headers scheme
                Return (0)
            Else
                Return (DataBytes(DataBytes.Length - 2) And &HF)
            End If
        End Get
    End Property

    Public ReadOnly Property PollMessageDescriptor() As Integer
        Get
            If (mAttributes And &H2) Then
                ' This is the same masking GetFields applies, so applying it again there changes
                ' nothing.
                Return (DataBytes(1) And &H3F Or &H80)
            Else
                Return (DataBytes(DataBytes.Length - 1))
            End If
        End Get
    End Property

End Class
