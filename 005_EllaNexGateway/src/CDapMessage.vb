' Wraps a delivered message structure and exposes its fields as read-only properties. IDs become
' decimal strings, packed tm timestamps become Date values and user data becomes hex text.
' MessageType classifies the message from the top two bits of the descriptor byte, the same bits
' CDmrPollDecode.IsDecodable checks for polls. Every property reads the wrapped structure on each
' call, so nothing is cached.
Imports System.Text

Public Class CDapMessage
    Inherits CDapDelivery

#Region "Data Members"
    ''' <summary>
    ''' Public field holding the wrapped structure; the parameterless constructor leaves it at its
    ''' defaults, so MessageIdentifier and Region return Nothing until it is set.
    ''' </summary>
    Public mDapMessage As Dapc.DAP_deliver_message_request
#End Region

#Region "Methods"
    Public Sub New()
        MyBase.New()
    End Sub

    Friend Sub New(ByVal DapMessage As Dapc.DAP_deliver_message_request)
        MyBase.New()
        Me.mDapMessage = DapMessage
    End Sub

#End Region

#Region "Properties"
    Public Overrides ReadOnly Property ControlStationID() As String
        Get
            Return Me.mDapMessage.control_station_id.ToString
        End Get
    End Property

    Public Overrides ReadOnly Property TerminalID() As String
        Get
            Return Me.mDapMessage.terminal_id.ToString
        End Get
    End Property

    Public Overrides ReadOnly Property MessageIdentifier() As String
        Get
            Return mDapMessage.message_identifier
        End Get
    End Property

    Public Overrides ReadOnly Property Timestamp() As Date
        Get
            ' tm.Date gives Date's default value when the stored year is before 2000, so callers
            ' can test the result against Nothing.
            Return Me.mDapMessage.timestamp.Date
        End Get
    End Property

    Public ReadOnly Property ControlWord() As Int32
        Get
            Return Me.mDapMessage.control_word
        End Get
    End Property

    Public ReadOnly Property DestinationAddress() As Int32
        Get
            Return Me.mDapMessage.destination_address
        End Get
    End Property

    Public ReadOnly Property MessageDescriptor() As Int32
        Get
            Return Me.mDapMessage.message_descriptor
        End Get
    End Property

    Public ReadOnly Property UserData() As String
        Get
            ' Each byte becomes two uppercase hex digits, so bytes 10 and 255 give "0AFF"; with a
            ' user_data_len of 0 the array is Nothing and the result is an empty string.
            Dim ReturnString As New StringBuilder
            Dim DataBytes() As Byte = Me.mDapMessage.user_data
            Dim i As Integer

            If DataBytes IsNot Nothing Then
                For i = 0 To DataBytes.Length - 1
                    ReturnString.Append(DataBytes(i).ToString("X2"))
                Next
            End If

            Return ReturnString.ToString

        End Get
    End Property

    Public ReadOnly Property UserDataBytes() As Byte()
        Get
            Return Me.mDapMessage.user_data
        End Get
    End Property

    Public ReadOnly Property ReplyRequested() As Boolean
        Get
            ' Only an explicit True counts; None (-1) and False both give False.
            Return Me.mDapMessage.app_response_requested = Dapc.EDapBoolean.True
        End Get
    End Property

    Public ReadOnly Property ReceivedTimestamp() As Date
        Get
            Return Me.mDapMessage.received_timestamp.Date
        End Get
    End Property

    Public ReadOnly Property RegionValid() As Boolean
        Get
            If Me.mDapMessage.geographic_area Is Nothing OrElse _
             Me.mDapMessage.geographic_area.Length <= 0 Then
                Return False
            End If
            Return True
        End Get
    End Property

    Public ReadOnly Property Region() As String
        Get
            Return Me.mDapMessage.geographic_area
        End Get
    End Property

    Public ReadOnly Property MessageType() As EMessageType
        Get
            ' Masking with 192 keeps the descriptor's top two bits, so descriptor 137 gives 128, a
            ' Poll. Both 0 and 64 mean User, and since the mask can only yield 0, 64, 128 or 192,
            ' Unknown is not returned for any byte value.
            Dim octet As Integer = Me.MessageDescriptor And 192
            Select Case octet
                Case 0 'No Reply Required
                    Return EMessageType.User
                Case 64 'Reply Required
                    Return EMessageType.User
                Case 128
                    Return EMessageType.Poll
                Case 192
                    Return EMessageType.Terminal
                Case Else
                    Return EMessageType.Unknown
            End Select
        End Get
    End Property

#End Region

End Class
